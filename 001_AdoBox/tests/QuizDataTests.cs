using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using Xunit;

namespace AdoBox.Tests
{
    /// <summary>
    /// The draws MainWindow makes for a round, and the data rules it rests on. Nothing WPF is
    /// loaded: only the static tables and their getRandom methods are used.
    /// </summary>
    public class QuizDataTests
    {
        [Fact]
        public void GetRandomCounty_GivesCountryItsCapitalAndAnotherCapital()
        {
            for (int draw = 0; draw < 200; draw++)
            {
                string[] countryData = Country.getRandomCountry();

                Assert.Equal(3, countryData.Length);
                int row = Rows(Country.countries).Single(r => Country.countries[r, 0] == countryData[0]);
                Assert.Equal(Country.countries[row, 1], countryData[1]);
                Assert.Contains(countryData[2], Rows(Country.countries).Select(r => Country.countries[r, 1]));
                Assert.NotEqual(countryData[1], countryData[2]);
            }
        }

        [Fact]
        public void QuestionsGetRandomQuestion_AnswerComesFromTheAuthorsRow()
        {
            AssertDrawsFollowTheLayout(Questions.getRandomQuestion, Questions.usersGirls, Questions.usersBoys, Questions.NUMQUESTIONS);
        }

        [Fact]
        public void FragenGetRandomQuestion_AnswerComesFromTheAuthorsRow()
        {
            AssertDrawsFollowTheLayout(Fragen.getRandomQuestion, Fragen.usersGirls, Fragen.usersBoys, Fragen.NUMQUESTIONS);
        }

        /// <summary>
        /// MainWindow puts [3] on the left and [2] on the right and takes the left as right when
        /// [3] equals [4]: that only tells the sides apart while no girl shares a boy's name.
        /// </summary>
        [Theory]
        [InlineData(false)]
        [InlineData(true)]
        public void FirstNames_AreNeverSharedByAGirlAndABoy(bool german)
        {
            string[,] girls = german ? Fragen.usersGirls : Questions.usersGirls;
            string[,] boys = german ? Fragen.usersBoys : Questions.usersBoys;
            int name = (german ? Fragen.NUMQUESTIONS : Questions.NUMQUESTIONS) + 1;

            Assert.Empty(Rows(girls).Select(r => girls[r, name]).Intersect(Rows(boys).Select(r => boys[r, name])));
        }

        /// <summary>
        /// getRandomQuestion redraws the author until the answer has three characters, so a
        /// question column without such an answer in a table would never end the draw.
        /// </summary>
        [Theory]
        [InlineData(false)]
        [InlineData(true)]
        public void EveryQuestion_HasAnAnswerInBothTables(bool german)
        {
            int questions = german ? Fragen.NUMQUESTIONS : Questions.NUMQUESTIONS;
            foreach (string[,] table in german ? new[] { Fragen.usersGirls, Fragen.usersBoys } : new[] { Questions.usersGirls, Questions.usersBoys })
            {
                Assert.Equal(questions + 2, table.GetLength(1));
                for (int q = 0; q < questions; q++)
                {
                    Assert.Contains(Rows(table), r => table[r, q].Length >= 3);
                }
            }
        }

        /// <summary>
        /// The start-up photo check (QuestionsCheckImages) and the TV window look for
        /// people/&lt;first name&gt;.jpg with é, è and ë read as e; every person has one shipped.
        /// </summary>
        [Fact]
        public void EveryPerson_HasAPhotoUnderTheCheckedName()
        {
            foreach (string[,] table in new[] { Questions.usersGirls, Questions.usersBoys, Fragen.usersGirls, Fragen.usersBoys })
            {
                foreach (int r in Rows(table))
                {
                    string photo = Directory.GetCurrentDirectory() + "/people/" + (table[r, table.GetLength(1) - 1] + ".jpg").Replace('é', 'e').Replace('è', 'e').Replace('ë', 'e');
                    Assert.True(File.Exists(photo), photo);
                }
            }
        }

        private static void AssertDrawsFollowTheLayout(Func<string[]> draw, string[,] girls, string[,] boys, int numQuestions)
        {
            bool boyAuthor = false, girlAuthor = false;
            Stopwatch clock = Stopwatch.StartNew();
            while (!(boyAuthor && girlAuthor) && clock.ElapsedMilliseconds < 5000)
            {
                string[] questionData = draw();

                Assert.Equal(6, questionData.Length);
                int girl = Rows(girls).Single(r => girls[r, numQuestions + 1] == questionData[2]);
                int boy = Rows(boys).Single(r => boys[r, numQuestions + 1] == questionData[3]);
                Assert.True(questionData[4] == questionData[2] || questionData[4] == questionData[3]);
                bool byBoy = questionData[4] == questionData[3];
                string[,] table = byBoy ? boys : girls;
                int author = byBoy ? boy : girl;
                Assert.Contains(Enumerable.Range(0, numQuestions), q => table[author, q] == questionData[1]);
                Assert.Equal(table[author, numQuestions], questionData[5]);
                Assert.True(questionData[1].Length >= 3);
                boyAuthor |= byBoy;
                girlAuthor |= !byBoy;
            }
            Assert.True(boyAuthor && girlAuthor);
        }

        private static System.Collections.Generic.IEnumerable<int> Rows(string[,] table)
        {
            return Enumerable.Range(0, table.GetLength(0));
        }
    }
}
