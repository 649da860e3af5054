using System;

namespace AdoBox
{
    /// <summary>
    /// Countries and their capitals for the capital game, plus the helper that draws one
    /// question from them.
    /// </summary>
    class Country
    {
        /// <summary>
        /// One row per country: cell 0 is the country, cell 1 its capital.
        /// </summary>
        public static string[,] countries = {
            {"Albania", "Tirana"},
            {"Austria", "Vienna"},
            {"Belgium", "Brussels"},
            {"Bulgaria", "Sofia"},
            {"Croatia", "Zagreb"},
            {"Czech Republic", "Prague"},
            {"Denmark", "Copenhagen"},
            {"Estonia", "Tallinn"},
            {"Finland", "Helsinki"},
            {"France", "Paris"},
            {"Germany", "Berlin"},
            {"Greece", "Athens"},
            {"Hungary", "Budapest"},
            {"Iceland", "Reykjavik"},
            {"Ireland", "Dublin"},
            {"Italy", "Rome"},
            {"Latvia", "Riga"},
            {"Liechtenstein", "Vaduz"},
            {"Lithuania", "Vilnius"},
            {"Luxembourg", "Luxembourg"},
            {"Malta", "Valletta"},
            {"Netherlands", "Amsterdam"},
            {"Norway", "Oslo"},
            {"Poland", "Warsaw"},
            {"Portugal", "Lisbon"},
            {"Romania", "Bucharest"},
            {"Serbia", "Belgrade"},
            {"Slovakia", "Bratislava"},
            {"Slovenia", "Ljubljana"},
            {"Spain", "Madrid"},
            {"Sweden", "Stockholm"},
            {"Switzerland", "Bern"},
            {"Turkey", "Ankara"},
            {"Ukraine", "Kyiv"},
            {"United Kingdom", "London"},
            {"Argentina", "Buenos Aires"},
            {"Australia", "Canberra"},
            {"Brazil", "Brasilia"},
            {"Canada", "Ottawa"},
            {"Chile", "Santiago"},
            {"China", "Beijing"},
            {"Colombia", "Bogota"},
            {"Egypt", "Cairo"},
            {"India", "New Delhi"},
            {"Indonesia", "Jakarta"},
            {"Japan", "Tokyo"},
            {"Kenya", "Nairobi"},
            {"Mexico", "Mexico City"},
            {"Morocco", "Rabat"},
            {"New Zealand", "Wellington"},
            {"Nigeria", "Abuja"},
            {"Peru", "Lima"},
            {"Russia", "Moscow"},
            {"South Africa", "Pretoria"},
            {"South Korea", "Seoul"},
            {"Thailand", "Bangkok"},
            {"United States", "Washington"},
            {"Vietnam", "Hanoi"}
        };

        /// <summary>
        /// Draws a country and a second, different capital. The result has three slots: the
        /// country, its capital (the right answer) and another country's capital (the wrong
        /// answer), never equal to the right one.
        /// </summary>
        public static String[] getRandomCountry()
        {
            Random random = new Random();
            int COUNTRY = random.Next() % countries.GetLength(0);
            int OTHER;
            do
            {
                OTHER = random.Next() % countries.GetLength(0);
            } while (countries[OTHER, 1] == countries[COUNTRY, 1]);

            return new String[] { countries[COUNTRY, 0], countries[COUNTRY, 1], countries[OTHER, 1] };
        }
    }
}
