/*
 * Holds the data for a career question game, a list of German questions plus two answer tables
 * split by gender, together with two routines that read it. In each table a row is one person: the
 * answers to the questions come first, in question order, followed by that person's occupation and
 * name. QuestionsCheckImages walks both tables and warns about each person whose photo file cannot
 * be found. getRandomQuestion picks an answer column and a speaker with a usable answer in that
 * column, adds a random name from the other table, and returns the result as a six-string array.
 * All members are static and share one column layout fixed by NUMQUESTIONS, so the question list
 * and every table row must stay the same width.
 */
using System;
using System.IO;
using System.Windows;

namespace AdoBox
{
    /// <summary>
    /// Every member is static, so no instance is needed to use the data or the two methods. Both
    /// methods read the same shared arrays and the NUMQUESTIONS count, and neither method writes to
    /// them after type initialization.
    /// </summary>
    class Fragen
    {
        /// <summary>
        /// Looks for a photo for every person in both tables and reports each one that is absent in
        /// its own message box. It returns nothing and does not throw for a missing file, so the
        /// only result is what the user sees. The boys are checked first, then the girls, and rows
        /// go in array order. With several photos missing the boxes appear in that order, each one
        /// blocking until it is closed.
        /// </summary>
        public static void QuestionsCheckImages()
        {
            // Shared by both loops. It is rebuilt from scratch for each row, so no part of one
            // person's path carries over to the next.
            String testName;
            // GetLength(0) is the row count, one row per person, which is 12 for the boys table as
            // initialized below. Column NUMQUESTIONS + 1, which is 18, holds the person's name.
            for (int i = 0; i < Fragen.usersBoys.GetLength(0); i++)
            {
                // The file name is the person's name plus .jpg, with é, è and ë turned into a
                // plain e. Other marked letters are kept, such as the ö in Dörte, so that photo
                // must be named Dörte.jpg. The folder is people under the process's current
                // working directory, which need not be the folder of the executable. Example: row
                // 0 holds the name Arvid, which gives <current directory>/people/Arvid.jpg.
                testName = Directory.GetCurrentDirectory() + "/people/" + (Fragen.usersBoys[i, Fragen.NUMQUESTIONS + 1] + ".jpg").Replace("é", "e").Replace("è", "e").Replace("ë", "e");
                // File.Exists returns false instead of throwing when a path cannot be checked, so
                // a folder that cannot be read is reported in the same way as a missing photo.
                if (!File.Exists(testName))
                {
                    // The message shows the name as it is stored, before the accent replacement,
                    // so it can differ from the file name that was actually looked for.
                    MessageBox.Show("USER PHOTO FOR " + Fragen.usersBoys[i, Fragen.NUMQUESTIONS + 1] + ", WAS NOT FOUND!");
                }
            }
            // Runs the same check over the girls table, which has 15 rows. The two loops differ
            // only in which array they read.
            for (int i = 0; i < Fragen.usersGirls.GetLength(0); i++)
            {
                // The path is built exactly as for the boys, so a girl and a boy with the same
                // name would point to one shared photo file.
                testName = Directory.GetCurrentDirectory() + "/people/" + (Fragen.usersGirls[i, Fragen.NUMQUESTIONS + 1] + ".jpg").Replace("é", "e").Replace("è", "e").Replace("ë", "e");
                // A girl with no photo does not stop the loop. The remaining girls are still
                // checked after the box for her is closed.
                if (!File.Exists(testName))
                {
                    // As in the boys loop, the name shown here is the stored one and not the
                    // accent-stripped file name.
                    MessageBox.Show("USER PHOTO FOR " + Fragen.usersGirls[i, Fragen.NUMQUESTIONS + 1] + ", WAS NOT FOUND!");
                }
            }
        }

        /// <summary>
        /// Builds one round from the shared tables and returns six strings in a fixed order: index
        /// 1 the answer, 2 a girl's name, 3 a boy's name, 4 the name of the person who gave the
        /// answer, and 5 that person's occupation. One of slots 2 and 3 always repeats slot 4, and
        /// the other holds a random person from the other table. The column is chosen first, then
        /// the speaker's gender by a coin flip, and rows are then drawn until the answer in that
        /// column is at least three characters long.
        /// </summary>
        public static String[] getRandomQuestion()
        {
            // Get random
            Random rand = new Random();
			
            // Get random question
            // Next() never returns a negative number, so the remainder is 0..NUMQUESTIONS-1 and
            // always names an answer column, never the occupation or name column. Example: Next()
            // returning 1000 gives 1000 % 17 = 14, the column answering "Ich hätte niemals
            // gedacht...". The same column index is used in whichever table the coin flip picks
            // below.
            int refQuestion = rand.Next() % Fragen.NUMQUESTIONS;

            // Better name for the question
            String question = ""; // the question
            // Assigned inside the do loop before the while test reads it, so the empty starting
            // value is never tested. When the loop ends it holds at least three characters.
            String targetAnswer = ""; // the value of the answer
            // Both branches assign this, one inside the retry loop and the other after it, so it
            // always ends up holding a value from the girls table's name column.
            String girlName = ""; // the girl's name
            // Like girlName, it is set in both branches and always ends up holding a value from
            // the boys table's name column.
            String boyName = ""; // the boy's name
            // Both branches leave this holding the name of the person who actually gave
            // targetAnswer. Comparing a chosen name with this slot tells whether the pick was right.
            String speakerName = ""; // display winner
            // Always read from the speaker's row and never from the other person's row, so it
            // describes the person named in slot 4.
            String occupation = ""; // display occupation

            // Find a girl or a boy
            if (rand.Next() % 2 == 0)
            {
                // Boy
                do
                {
                    // Row count of the boys table. An empty table would make the modulo below
                    // divide by zero and throw a DivideByZeroException.
                    int maxpeople = Fragen.usersBoys.GetLength(0);
                    // Next() is never negative, so the remainder is a valid row index from 0 to 11
                    // for the 12 boys. Example: if Next() returns 40, then 40 % 12 = 4, which is
                    // the row for Eike.
                    int randomPeopleTake = rand.Next() % maxpeople;
                    // The column stays fixed across retries and only the row is drawn again.
                    // Continuing the example, Eike's cell in column 14 is empty, so that draw
                    // fails the length test and another row is tried. The loop ends only once a
                    // row with an answer of three or more characters in that column comes up.
                    targetAnswer = Fragen.usersBoys[randomPeopleTake, refQuestion];
                    // Column NUMQUESTIONS + 1, which is 18, holds the display name and not an
                    // answer.
                    boyName = Fragen.usersBoys[randomPeopleTake, Fragen.NUMQUESTIONS + 1];
                    // Reassigned on every retry together with the answer, so after the loop it
                    // belongs to the same row as targetAnswer.
                    speakerName = boyName;
                    // Column NUMQUESTIONS, which is 17, holds the occupation. For Eike that is
                    // Informatikingenieur/in.
                    occupation = Fragen.usersBoys[randomPeopleTake, Fragen.NUMQUESTIONS];
                }
                while (targetAnswer.Length < 3);
                // The opposite person is drawn only once, with no check on that row's answers,
                // because only the name from that row is used.
                int maxpeople2 = Fragen.usersGirls.GetLength(0);
                // Gives a row from 0 to 14 for the 15 girls. This draw is independent of the
                // speaker, so the two names need not share an occupation even where both tables
                // list one, such as Musiker/in for Jutta and for Bodo.
                int randomPeopleTake2 = rand.Next() % maxpeople2;
                // This fills the girl slot with the other choice, while boyName and
                // speakerName both hold the speaking boy's name.
                girlName = Fragen.usersGirls[randomPeopleTake2, Fragen.NUMQUESTIONS + 1];
            }
            else
            {
                // Girl
                do
                {
                    // Same structure as the boy branch with the two tables swapped, so here the
                    // speaker's row index runs from 0 to 14.
                    int maxpeople2 = Fragen.usersGirls.GetLength(0);
                    // Example: if Next() returns 40, then 40 % 15 = 10, which is the row for
                    // Kerstin.
                    int randomPeopleTake2 = rand.Next() % maxpeople2;
                    // Short entries fail the length test as well as empty ones. Hanne's cell in
                    // column 11 is a single period of length 1, so a draw that lands there for
                    // that question is repeated.
                    targetAnswer = Fragen.usersGirls[randomPeopleTake2, refQuestion];
                    // In this branch girlName carries the speaker's own name. Slot 2 therefore
                    // still holds a girl's name and slot 3 a boy's name, whichever gender spoke.
                    girlName = Fragen.usersGirls[randomPeopleTake2, Fragen.NUMQUESTIONS + 1];
                    // Set on every pass along with the answer, so it always names the row whose
                    // answer leaves the loop.
                    speakerName = girlName;
                    // The occupation comes from column 17 of the same row. For Kerstin that is
                    // Kauffrau/Kaufmann.
                    occupation = Fragen.usersGirls[randomPeopleTake2, Fragen.NUMQUESTIONS];
                }
                while (targetAnswer.Length < 3);
                // Row count of the boys table, 12. As in the other branch, an empty table would
                // throw on the modulo below.
                int maxpeople = Fragen.usersBoys.GetLength(0);
                // Gives a row from 0 to 11. The boy's answers are not checked, since only his name
                // is read.
                int randomPeopleTake = rand.Next() % maxpeople;
                // This fills the boy slot with the other choice, while girlName and speakerName
                // both hold the speaking girl's name.
                boyName = Fragen.usersBoys[randomPeopleTake, Fragen.NUMQUESTIONS + 1];
            }

            // Return all string
            return new String[6] { question, targetAnswer, girlName, boyName, speakerName, occupation};
        }

        // Les questions du jeux
        public static String[] questions =
         {
            "Als ich fünf Jahre alt war, wollte ich .... werden.",
            "Als ich 13 Jahre alt war, wollte ich .... werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps von...",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich die folgende Vorstellung des Berufs...",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, war das attraktivste an meinem Beruf...",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu...",
            "Am ersten Tag in meinem Beruf dachte ich...",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich...",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das...",
            "Was ich an meinem Beruf niemals ändern möchte, ist...",
            "Es motiviert mich, morgens aufzustehen und zur Arbeit zu gehen, dass...",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt bei...",
            "Wenn ich diesen Beruf den Jungen empfehlen müsste, würde ich sagen...",
            "Der Entscheid für diesen Beruf war für mich...",
            "Ich hätte niemals gedacht, dass dieser Beruf...",
            "Ich wusste, bevor ich diesen Beruf ausübte, dass...",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach..."
        };

        /// <summary>
        /// Static field initializers run in textual order, so questions must stay declared above
        /// this line. If it were moved below, questions would still be null here and type
        /// initialization would fail. The value is 17, which makes columns 0 to 16 answers, 17 the
        /// occupation and 18 the name. Both tables therefore need exactly NUMQUESTIONS + 2 = 19
        /// columns, and adding a question means adding a column to every row.
        /// </summary>
        public static int NUMQUESTIONS = Fragen.questions.Length;

        /// <summary>
        /// One row per person, 15 rows in all. Columns 0 to 16 answer questions[0] to questions[16]
        /// in the same order, column 17 is the occupation, and column 18 is the name used for
        /// display and for the photo file. C# requires every row of a rectangular array initializer
        /// to have the same length, so a row with a missing or extra cell does not compile. An
        /// empty cell means no answer, and getRandomQuestion skips any cell shorter than three
        /// characters. Some cells begin with spaces, and these count toward that length.
        /// </summary>
        public static String[,] usersGirls = 
        {
            {
            "",
            "",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, waren die nützlichsten Ratschläge die der Person, die ich jede Woche in der Stadtbibliothek getroffen habe.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, war meine Vorstellung des Berufs ziemlich vage: ein Beruf, in dem man viel liest und in dem man Bücher verräumt.",
            "Was den Beruf für mich am attraktivsten machte, war die Nähe zu den Büchern.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, habe ich mir Fragen zur Zukunft und der Gründung einer Familie gestellt.",
            "Am ersten Tag in meinem Beruf dachte ich: Das ist toll! Ich betrat ein Universum, das mir sehr gefiel, und ich fühlte mich im Zentrum einer wichtigen Welt.",
            "Das Schwierigste im Zusammenhang mit diesem Beruf muss ich sicherlich erst noch entdecken.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das nichts. Er verändert sich mit der Zeit von ganz alleine, und ich muss dieser Entwicklung folgen; das ist spannend.",
            "Ich würde an diesem Beruf nichts ändern. Ich liebe ihn, wie er ist, und wie er sich entwickelt.",
            "Was mich morgens dazu motiviert, aufzustehen und zur Arbeit zu gehen, ist zu wissen, dass ich ein wenig Ordnung ins Chaos bringen und vor allem den suchenden, lernenden und studierenden Personen helfen werde.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt bei der Art, zu arbeiten, und den Instrumenten. Auf ein Register folgte ein Internetterminal.",
            "Wenn Sie Bücher und Wissen mögen, wenn Sie sich für Suchen und Finden begeistern können, wenn Sie Ordnung und Methode schätzen, dann machen Sie es!",
            "Der Entscheid für diesen Beruf war für mich fundamental. Ich habe ihn nie gewechselt und werde ihn bis zum Ende ausführen.",
            "Ich hätte nie gedacht, dass mir dieser Beruf so viel Spass und Zufriedenheit bringt, und mir eine solche Öffnung gegenüber der Welt gestattet!",
            "Bereits vor der Berufsausübung mochte ich Sammlungen, Ordnung und Bücher.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach unabdingbar für das Gleichgewicht der Person, des Paars, der Kinder und der gesamten Familie!",
            "Bibliothekar/in",
            "Annika"
            },
              {
            "",
            "",
            "Meine Eltern haben meinen Entscheid für das Jurastudium beeinflusst, da man danach fast «sicher» sein kann, eine Stelle zu finden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich die Vorstellung eines intellektuellen, abwechslungsreichen und anregenden Berufs.",
            "Das Attraktivste an meinem Beruf schien mir die intellektuelle Stimulation mit vielen verschiedenen Dossiers.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zum Interesse, das ich in zehn oder 20 Jahren oder noch später noch für meinen Beruf haben werde.",
            "Am ersten Arbeitstag habe ich gedacht, dass mir mein Studium nicht so fest helfen wird, wie gedacht.",
            "Ein gutes Gleichgewicht zwischen dem hektischen Berufsleben und Familie, Freunden und anderem zu finden.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, würde ich den Druck auf die Schultern aller Mitarbeitenden verteilen.",
            "Was ich niemals an meinem Beruf ändern würde, ist die Komplexität und die Verschiedenartigkeit der zu analysierenden Dossiers; sie machen die Arbeit jedes Mal anders.",
            "Es motiviert mich, morgens aufzustehen und zur Arbeit zu gehen, dass ich für eine Gruppe verantwortlich bin.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich festgestellt, dass es mehr Frauen auf verantwortungsvollen Posten gibt.",
            "Über den Bücherrand herauszublicken und sich in Gewandtheit und Pfiffigkeit zu üben.",
            "Der Entscheid für diesen Beruf war für mich beruhigend, jedoch trotzdem gut.",
            "Ich hätte niemals gedacht, dass mir dieser Beruf so gefallen würde!",
            "",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf perfekt möglich, sofern man gut organisiert und stressresistent ist und gegenüber dem Arbeitgeber Nein sagen kann.",
            "Jurist/in-Steuerexpert/in",
            "Berit"
            },
                  {
            "",
            "Als ich 13 Jahre alt war, wollte ich Tierärztin werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps von meinem Lehrer und Vorgesetzten.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, wollte ich mit Menschen arbeiten, in einem partizipativen Rahmen, in dem alle Interessen respektiert werden.",
            "Das Attraktivste an meinem Beruf waren die Verantwortung, die Entwicklungsmöglichkeiten und die Vielfältigkeit der Arbeit.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zur Vereinbarkeit meiner persönlichen und beruflichen Tätigkeiten.",
            "Am ersten Tag in meinem Beruf dachte ich... Ich freue mich, mehr über die Arbeit und die Tätigkeit des Unternehmens zu lernen.",
            "Die Resistenz gegenüber Veränderungen von gewissen Personen.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wären dies die Befürchtungen von gewissen Personen zum Ziel meiner Arbeit.",
            "Was ich niemals an meinem Beruf ändern würde, sind die Entwicklungs- und Verbesserungsmöglichkeiten der Arbeit.",
            "Die laufenden Projekte, die Ergebnisse der Arbeit und die Verbesserungen für die Begünstigten und das Personal ganz allgemein motivieren mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt beim externen Kontext und den Erwartungen der Kunden.",
            "Er ist sehr bereichernd, mit der Möglichkeit zur Führung innovativer und kreativer Projekte.",
            "Der Entscheid für diesen Beruf war für mich eine sehr interessante Erfahrung, die ich nicht erwartet hatte.",
            "Ich hätte niemals gedacht, dass dieser Beruf so vielseitig und packend ist.",
            "Ich wusste vor der Ausübung dieses Berufs, dass ich diesen Beruf in verschiedenen Unternehmen ausüben und nicht mein ganzes Leben am gleichen Ort arbeiten möchte.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach einfach, da man anpassungsfähige und flexible Arbeitszeiten und die Möglichkeit für Heimarbeit hat.",
            "Qualitätsverantwortliche/r",
            "Corinna"
            },
                        {
            "",
            "Durch die ganze Welt zu reisen; und ich habe mich gefragt, ob es einen Beruf gibt, bei dem ich diesen Traum erfüllen kann.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, waren die Tipps meines Bruders und einer soziokulturellen Animatorin, die für meine Theatergruppe verantwortlich war, die grösste Hilfe.",
            "Entspricht nicht immer der Realität. Ich stellte mir vor, dass ich die Musik verbreiten kann, die ich wollte; doch das ist fern jeglicher Realität.",
            " Das Attraktivste an meinem Beruf war die Tatsache, viele Personen aus den Vereinigungen unserer Region sowie bekannte Künstlerinnen und Künstler zu treffen.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen wie: Was muss ich tun, um diesen Beruf ausüben zu können?",
            "Am ersten Tag in meinem Beruf dachte ich... Was für ein Glück ich habe!",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich, sich konstant in Frage zu stellen.",
            "Wenn ich etwas an meinem Beruf ändern könnte, wäre dies, mehr Zeit für meine Aufgaben zu haben.",
            "Was ich an meinem Beruf niemals ändern möchte, ist die Kreativität in Verbindung mit dem Beruf.",
            "Die Chance, einen Beruf, den ich liebe, auszuüben, motiviert mich morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen bei der Technologie festgestellt; die Themen und Inhalte wiederholen sich zyklisch.",
            "Glauben Sie an sich, wagen Sie etwas und vor allem: Bleiben Sie bescheiden und ehrlich.",
            "Der Entscheid für diesen Beruf war für mich ein Beweis.",
            "Ich hätte nie gedacht, dass ein Beruf so intensiv sein und so viel Vielseitigkeit verlangen könnte.",
            "Vor der Ausübung dieses Berufs wusste ich, dass es ein Beruf aus Leidenschaft und der Lohn nicht gerade fantastisch ist.",
            "Familien- und Berufsleben lässt sich in diesem Beruf meiner Meinung nach vereinbaren. Doch es verlangt ziemlich viel Organisationsfähigkeit, wie in allen Berufen.",
            "Radiomoderator/in",
            "Dörte"
            },
              {
            "",
            "Als ich 13 Jahre alt war, wollte ich Erzieherin werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps von Personen, die mir versicherten, mir zu vertrauen.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, wollte ich eine Beziehung zu anderen eingehen.",
            "Das Attraktivste an meinem Beruf war die Idee, meine Freiwilligentätigkeit zu professionalisieren und diesen Beruf zu leben.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu was ich gerne machen würde: Wo fühle ich mich wohl? Was ist meine Idealvorstellung?",
            "Am ersten Tag in meinem Beruf dachte ich... Wie gut, dass ich die beiden Bereiche, die mir am besten gefallen, kombinieren kann.",
            "Das Schwierigste an diesem Beruf ist zweifellos, bei Beginn der Karriere eine eigene Art zu finden, mit Dingen umzugehen, und so seine Vision des Berufs zu verkörpern.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das die administrative Arbeit, die ich reduzieren würde.",
            "Was ich an meinem Beruf niemals ändern möchte, sind Offenheit und Dynamik.",
            "Die Selbstständigkeit und Kreativität an meinem Arbeitsplatz motivieren mich morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt beim Ansehen unseres Berufs und unserer Rolle.",
            "Es ist ein neuartiger und vielversprechender Beruf, der eine grosse und abwechslungsreiche Tätigkeitspalette anbietet.",
            "Der Entscheid für diesen Beruf war für mich eine der besten Entscheidungen überhaupt.",
            "Ich hätte nie gedacht, dass mich dieser Beruf dazu bringen würde, Projekte in meiner Freizeit zu entwickeln und dafür meine beruflichen Kompetenzen einzusetzen.",
            "Ich wusste, bevor ich diesen Beruf ausübte, dass er mir Vergnügen bereiten würde.",
            "Familien- und Berufsleben zu vereinen ist in diesem Beruf meiner Meinung nach sehr einfach.",
            "Soziokulturelle/r Animator/in",
            "Edda"
            },
                        {
            "",
            "Als ich 13 Jahre alt war, wollte ich Touristenführerin werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps von meinen Eltern und der Schule.",
            "Idealistische Vorstellungen.",
            "Das Attraktivste an meinem Beruf war, etwas zu machen, das mir gefällt.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu meiner Zukunft und meiner beruflichen Karriere.",
            "Am ersten Tag in meinem Beruf dachte ich, dass ich noch viel zu lernen, jedoch Glück hatte.",
            "Das Schwierigste an meinem Beruf ist zweifellos, dass es ein neuer Beruf ist und die Kolleginnen und Kollegen nicht immer dafür sensibilisiert sind.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das, ein wenig mehr aus dem Büro auszubrechen.",
            "Was ich niemals an meinem Beruf ändern würde, ist die Freiheit, die ich habe, und die Möglichkeit, zahlreiche Informationen zu verfassen.",
            "Es motiviert mich, morgens aufzustehen und zur Arbeit zu gehen, dass ich weiss, dass ich eine Arbeit mache, die mir gefällt, und dass es ein schöner Tag wird.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen in meinem Privatleben festgestellt. Durch die Trennung von Privat- und Berufsleben erhalte ich das nötige Gleichgewicht.",
            "Man muss Schreiben mögen, spontan und offen sein.",
            "Der Entscheid für diesen Beruf war für mich der beste Entscheid meines Berufslebens.",
            "Ich hätte nie gedacht, dass dieser Beruf so nahe bei dem liegt, das ich in meiner Jugendzeit machen wollte.",
            "Ich wusste, bevor ich diesen Beruf ausübte, dass ich ihn lieben werde.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist meiner Meinung nach in diesem Beruf machbar, da meine Arbeit von jedem erdenklichen Ort mit Internetverbindung erledigt werden kann.",
            "Content Manager/in",
            "Frauke"
            },
                                  {
            "Als ich fünf Jahre alt war, wollte ich Tierärztin werden.",
            "Als ich 13 Jahre alt war, wollte ich Detektivin werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, war der nützlichste Rat der, so viel wie möglich zu lernen.",
            "",
            "Das Attraktivste an meinem Beruf waren die Entdeckungen und die Kontakte zu anderen Personen.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zur Art, Dinge jeden Tag anders zu machen.",
            "Am ersten Tag in meinem Beruf habe ich gedacht, dass ich zurechtkommen werde. Und dass ich noch alles lernen muss.",
            "Das Schwierigste an meinem Beruf ist zweifellos, jeden Morgen in Form zu sein, um den stets langen Tag gut beginnen zu können.",
            "",
            "Was ich niemals an meinem Beruf ändern würde, ist die Tatsache, dass er uns weiterentwickelt und wachsen lässt.",
            "Der Wille, weiterzufahren und meine Arbeit gut zu machen, motivieren mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt bei allem; nichts ist mehr wie gestern.",
            "Mach das, was deinen Fähigkeiten zu entsprechen scheint.",
            "Der Entscheid für diesen Beruf war für mich ein grosses Abenteuer.",
            "Ich hätte niemals gedacht, dass ein Beruf so vielseitig und befremdlich, jedoch auch so interessant sein kann.",
            "Ich wusste, bevor ich diesen Beruf ausübte, dass es eine grosse Herausforderung ist.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach eine Herausforderung, aber möglich.",
            "Gemeindeberater/in",
            "Gesa"
            },
            {
            "",
            "Als ich fünf Jahre alt war, wollte ich Anwältin werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps von meinen Kameraden und älteren Kollegen.",
            "Mein Entscheid, Anwältin zu werden, drängte sich mir auf; ich hatte keine Vorstellung des Berufs.",
            "",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu meiner Fähigkeit, das für diesen Beruf notwendige Studium auch absolvieren zu können.",
            "Am ersten Tag in meinem Beruf habe ich gedacht, dass ich stolz bin, in dieser Funktion angekommen zu sein, und ich sie gerne ausübe.",
            "Das Schwierigste in diesem Beruf ist zweifellos, die Motivation zur Weiterentwicklung beizubehalten ‒ auch in kleinen Schritten.",
            "",
            "Was ich niemals an meinem Beruf ändern würde, ist die Vielseitigkeit der Aufgaben und der nahrhafte Austausch mit anderen Menschen.",
            "Der Wille, die Dinge voranzubringen, motiviert mich morgens aufzustehen und zur Arbeit zu gehen.",
            ".",
            "Es ist ein spannender Beruf für alle, die flexibel, kreativ und trotzdem geduldig sein können.",
            "Der Entscheid für diesen Beruf war für mich eine Gelegenheit zur Öffnung gegenüber dem Gesundheitsbereich, und darüber freue ich mich jeden Tag.",
            "Ich hätte nie gedacht, dass dieser Beruf im Hinblick auf die menschlichen Beziehungen und die tägliche Arbeit so abwechslungsreich sein könnte und mir so viel Befriedigung gibt.",
            "Vor der Ausübung dieses Berufs wusste ich, dass mich das Personal und die Erwartungen der Politik sehr beanspruchen würden.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach möglich, sofern man sich in der Arbeit gut zu organisieren weiss.",
            "Dienstchef/in",
            "Hanne"
            },
             {
            "",
            "Als ich 13 Jahre alt war, wollte ich Sportjournalistin werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps von einem Freund.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich eine abstrakte Vorstellung des Berufs.",
            "Was mich an meinem Beruf am meisten anzog, waren die Herausforderungen.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu den Berufsaussichten.",
            "Am ersten Tag in meinem Beruf dachte ich an mein Studium.",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich, auf dem neuesten Stand zu bleiben.",
            "Wenn ich etwas an meinem Beruf ändern könnte, wäre dies die Möglichkeit, Teilzeitarbeit und interessante Projekte mit Verantwortung zu kombinieren.",
            "Was ich an meinem Beruf niemals ändern möchte, sind die neuen Probleme, die es jeden Tag zu lösen gilt.",
            "Das Interesse für ein Projekt motiviert mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt beim Personalmanagement.",
            "Es ist ein spannender Beruf.",
            "Der Entscheid für diesen Beruf war bei mir eher zufällig.",
            "Ich hätte niemals gedacht, dass dieser Beruf auch für Frauen so interessant ist.",
            "",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach nur möglich, wenn die Partnerin oder der Partner auch Teilzeit arbeitet.",
            "Informatikingenieur/in",
            "Ilka"
            },
            {
            "",
            "Als ich 13 Jahre alt war, wollte ich Lateinlehrerin werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps vom Direktor des Konservatoriums, von meiner Klavierlehrerin und anderen Musikerinnen und Musikern, die mich ermutigt haben.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, dachte ich etwas naiv, dass ich nur Stücke spielen würde, die mir gefallen.",
            "Das Attraktivste an meinem Beruf war die Leidenschaft, die ich für die Musik hatte.",
            "  Als ich meinen Beruf wählen musste, sah ich meinen Beruf als Nebeneinkunft und stellte mir dazu nicht viele Fragen. Ich nahm es so, wie es kam.",
            "Als ich das erste Mal für einen Auftritt an einem Privatanlass bezahlt worden bin, hatte ich richtiges Lampenfieber.",
            " Ich habe keine besonderen Schwierigkeiten in meinem Beruf. Ich mag ihn sehr und fühle mich darin sehr wohl.",
            "",
            "Was ich niemals an meinem Beruf ändern würde ist die Freude, im künstlerischen Bereich zu arbeiten und viele Freiheiten zu haben.",
            "Die Freude, im künstlerischen Bereich zu arbeiten und viele Freiheiten zu haben, motivieren mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "  Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt bei der Konkurrenz, denn diese ist immer grösser geworden.",
            "So vielseitig wie möglich sein; zu lernen, gut Noten lesen zu können.",
            "Der Entscheid für diesen Beruf war bei mir eher zufällig; es sind vor allem die persönlichen Ermutigungen von Personen aus diesem Berufsfeld die mich dazu gebracht haben.",
            "",
            "Ich wüsste vor der Ausübung dieses Berufs, dass ich gerne andere Musikerinnen und Musiker begleiten würde,  und dass ich die Leichtigkeit der Musik habe und das liebe.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach machbar.",
            "Musiker/in",
            "Jutta"
            },
          {
            "",
            "",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps von meinen Eltern.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich eine realitätsnahe Vorstellung des Berufs.",
            "Das Attraktivste an meinem Beruf war die Vielseitigkeit.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu den Tätigkeiten, die ich gerne ausüben möchte.",
            "Am ersten Tag in meinem Beruf dachte ich, dass es gut tut, zu arbeiten und ein Einkommen zu haben.",
            "",
            "",
            "Was ich an meinem Beruf niemals ändern möchte, ist der Kontakt mit anderen Leuten.",
            "Die Verantwortlichkeiten meines Berufs motivieren mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen in der Informatik festgestellt.",
            "Nach der Lehre gibt es viele Möglichkeiten.",
            "Der Entscheid für diesen Beruf war für mich richtig.",
            "Ich hätte niemals gedacht, dass ich in diesem Beruf heute so grosse Verantwortung hätte.",
            "",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach machbar, jedoch wie in jedem anderen Beruf nicht einfach.",
            "Kauffrau/Kaufmann",
            "Kerstin"
            },
            {
            "Als ich fünf Jahre alt war, wollte ich Polizistin werden.",
            "Als ich 13 Jahre alt war, wollte ich Ägyptologin werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Ratschläge von meinem Vater, der mir gesagt hat, dass man auf seine innere Stimme hören soll.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich die Vorstellung, dass ich Ungleichheiten ausmerzen muss.",
            "Das Attraktivste an meinem Beruf war, Leuten dabei zu helfen, angehört zu werden und sich zu verteidigen.",
            "Als ich meinen Beruf wählen musste, stellte ich mir die Frage, ob ich es ertragen würde, immer mit Personen in Schwierigkeiten konfrontiert zu sein.",
            "Am ersten Tag in meinem Beruf dachte ich... Genial! Endlich im aktiven Berufsleben.",
            "Das Schwierigste an diesem Beruf ist zweifellos, festzustellen, dass unsere Welt nicht allen die gleiche Chance gibt, und dass das Gesetz diese Tatsache nicht vollständig ausgleicht.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das die Arroganz, die einige im Rechtsberuf entwickeln.",
            "Was ich an meinem Beruf niemals ändern möchte, ist die Möglichkeit, mit verschiedenen Bereichen in Kontakt zu kommen.",
            "Es motiviert mich, morgens aufzustehen und zur Arbeit zu gehen, dass jeder Arbeitstag neue Herausforderungen bringt.",
            "Seit ich die Arbeit in diesem Beruf begonnen habe, habe ich festgestellt, dass es Veränderungen bei praktisch allen Gesetzen und Ordnungen gab, die ich an der Universität studiert habe; doch das habe ich erwartet.",
            "Es ist ein spannender Beruf, bei dem man sich selbst übertreffen muss.",
            "Der Entscheid für diesen Beruf war für mich ein Beweis.",
            "Ich hätte nie gedacht, dass ich in diesem Beruf so stark in Kontakt mit der Aktualität und der Realität bleibe.",
            "Bereits vor der Ausübung dieses Berufs wusste ich, dass man immer «up to date» bleiben muss und keine Pause einlegen darf ‒ sonst wird man überholt.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach ein Hindernislauf, jedoch nicht mehr oder weniger als in anderen Berufen auch.",
            "Jurist/in",
            "Lotte"
            },
                        {
            "",
            "Journalistin, um reisen zu können.",
            "Meine Bücher, meine Freunde und meine Lehrer.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, war die Vorstellung des Berufs sehr vage ‒ und komplett falsch!",
            "Was mich an meinem Beruf am meisten anzog, waren die vielen Möglichkeiten, die sich mir boten.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, fragte ich mich, ob mir dieser Beruf wirklich gefallen würde, und ob ich mich nicht in der Richtung geirrt hatte...",
            "Am ersten Tag in meinem Beruf dachte ich, dass ich viel Glück hatte, denn meine erste Stelle war ausgezeichnet. Ich reiste nach Burkino Faso für die Suche nach Wasser, und das war genau das, was ich machen wollte!",
            "Das Schwierigste an diesem Beruf ist zweifellos der Druck, der mit meiner Verantwortung zusammenhängt.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wären dies die vielen Stunden, die ich vor dem Computer verbringe ‒ wirklich viel zu viele Stunden...",
            "Was ich niemals an meinem Beruf ändern würde, sind die Freiheiten, die man mir gibt, sowohl auf beruflicher als auch privater Ebene.",
            "Die Freude und die Befriedigung an meinem momentanen Projekt und die gute Atmosphäre mit den Kolleginnen und Kollegen motivieren mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich in diesem Beruf zu arbeiten begonnen habe, habe ich festgestellt, dass es allgemein einfacher scheint, Berufs- und Familienleben in meinem Bereich zu vereinen.",
            "Praxiserfahrungen zu machen, damit man eine sehr genaue Vorstellung des Berufs hat.",
            "Der Entscheid für diesen Beruf war bei mir kein richtiger Entscheid. Ich habe immer mein Bestes getan, was mich auf eine Ingenieurschule gebracht hat; erst wirklich spät wurde ich mir der Realität dieses Berufs bewusst.",
            "Ich hätte nie gedacht, dass mir dieser Beruf so viel Freiheit und auch Spass bietet.",
            "Bereits vor der Ausübung dieses Berufs wusste ich, dass es Schwierigkeiten geben könnte, insbesondere im Zusammenhang mit meinem Familienleben.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach möglich, und wird immer häufiger; auch wenn es momentan sehr viel Energie braucht, um an allen Fronten tätig zu sein.",
            "Geolog/in",
            "Maren"
            },
                        {
            "",
            "",
            "Ich habe nicht wirklich Tipps bekommen.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich die Vorstellung eines exotischen, aufregenden, spannenden und fesselnden Berufs.",
            "Das Attraktivste an meinem Beruf war das unerschöpfliche Entdeckungspotenzial und die Unabhängigkeit beim Versuch zu verstehen.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu der Art, diesen auch zu erreichen.",
            "Am ersten Tag in meinem Beruf dachte ich, dass man sich beweisen muss.",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich, sich nicht entmutigen zu lassen, durchzuhalten und sich Gehör zu verschaffen.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das seine Position in der Gesellschaft, ausserhalb der akademischen Welt.",
            "Was ich an meinem Beruf niemals ändern möchte, ist die Wichtigkeit der Fantasie.",
            "Freundschaft und Engagement motivieren mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich die Veränderung festgestellt bei der Schwierigkeit, einen wertgeschätzten Platz in der akademischen Welt zu haben.",
            "... sicherlich nicht, solange nicht die Leidenschaft des Verstehens an Ihnen nagt.",
            "Der Entscheid für diesen Beruf war für mich ein Beweis, seit meinem 15. Lebensjahr.",
            "Ich hätte niemals gedacht, dass dieser Beruf nicht wirklich einer ist. Man muss ihn sich selbst erfinden.",
            "Vor der Ausübung dieses Berufs wusste ich, dass man Rechtschreibung und das Schreiben bestmöglich beherrschen muss.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach möglich, man muss jedoch die richtigen Fäden ziehen.",
            "Anthropolog/in",
            "Nele"
            },
            {
            "Als ich fünf Jahre alt war, wollte ich Ozeanologin werden.",
            "Als ich 13 Jahre alt war, wollte ich Tierärztin werden.",
            "Mein Physiklehrer.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, war meine Vorstellung des Berufs die Freiheit, das ganze Leben lang etwas zu lernen und zu entdecken.",
            "Das Attraktivste an meinem Beruf schien mir, immer mehr zu lernen und zu entdecken.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu meiner Fähigkeit, Wissenschaftlerin zu werden.",
            "Am ersten Tag in meinem Beruf dachte ich, dass ich viel Glück habe, hier zu sein.",
            "Das Schwierigste an meinem Beruf sind zweifellos die Unsicherheit und der Zweifel gegenüber den eigenen Theorien.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das die Unsicherheit bei der langfristigen Anstellung.",
            "Was ich an meinem Beruf niemals ändern möchte, ist die Interaktion mit anderen Wissenschaftlern.",
            "Der Drang, zu verstehen und Fortschritte zu erzielen, motivieren mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen beim Mass der internationalen Zusammenarbeit festgestellt.",
            "Man muss leidenschaftlich sein, seine eigenen Theorien immer anzweifeln ohne darauf zu verzichten, sie mitzuteilen.",
            "Der Entscheid für diesen Beruf war mein eigener Entscheid, mit wichtigen Auswirkungen auf mein Privatleben.",
            "Ich hätte niemals gedacht, dass dieser Beruf so politisch und paritätisch heikel ist.",
            "Ich wusste vor meiner Berufsausübung, dass dies ein schwieriger Beruf mit heftiger Konkurrenz ist.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach relativ schwierig, weil man auf internationaler Ebene mobil bleiben muss.",
            "EPFL-Doktorand/in",
            "Okka"
            }
        };

        /// <summary>
        /// Has 12 rows in the same 19-column layout as usersGirls. Row order decides the order of
        /// the photo warnings and which person a given random index maps to. Several occupations
        /// appear in both tables, for example Jurist/in in Lotte's row and in Hauke's row.
        /// </summary>
        public static String[,] usersBoys =
        {
            {
            "Als ich fünf Jahre alt war, wollte ich Reitlehrer werden.",
            "Als ich 13 Jahre alt war, wollte ich Reitlehrer werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps aus meinem Umfeld.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich die Vorstellung eines Berufs, in dem man sich gegenüber Unrecht verteidigt.",
            "Das Attraktivste an meinem Beruf schien mir die intellektuelle Stimulation.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu meiner Fähigkeit, diesen auch ausüben zu können.",
            "Am ersten Tag in meinem Beruf dachte ich, dass ich mich niemals langweilen könnte.",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich, sich nicht zu irren.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das die Komplexität des Systems.",
            "Ich würde nichts an meiner Arbeit ändern!",
            "Es motiviert mich, morgens aufzustehen und zur Arbeit zu gehen, dass jeder Arbeitstag anders ist.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt bei der Regelungsdichte.",
            "Er hat Zukunft.",
            "Der Entscheid für diesen Beruf war für mich eine schöne Entdeckung.",
            "Ich hätte niemals gedacht, dass dieser Beruf so interessant ist.",
            "Ich wusste, bevor ich diesen Beruf ausübte, dass es schwierig sein wird.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach relativ einfach.",
            "Jurist/in-Steuerexpert/in",
            "Arvid"
            },
                  {
            "",
            "Als ich 13 Jahre alt war, wollte ich Gitarrist werden.",
            "Mein Professor am Konservatorium.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, war meine Vorstellung des Berufs ziemlich idealistisch.",
            "Das Attraktivste an meinem Beruf war, meine Leidenschaft zu leben.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu meiner Fähigkeit, dieses Ziel auch zu erreichen.",
            "Am ersten Tag in meinem Beruf dachte ich... Welches Glück ich doch habe!",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich, jederzeit wieder bei Null anzufangen.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das, weniger Kurse zu geben.",
            "Was ich an meinem Beruf niemals ändern möchte, ist die Möglichkeit, in einer Band zu spielen.",
            "Die professionelle Seite motiviert mich, morgens aufzustehen und zur Arbeit zu gehen: mich zu verbessern.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich die Veränderung festgestellt, dass viele Leute in dieses Milieu einsteigen.",
            "Arbeite bewusst.",
            "Der Entscheid für diesen Beruf war für mich ein Beweis.",
            "Ich hätte nie gedacht, dass sich dieser Beruf mit einem Familienleben vereinbaren liesse.",
            "Ich wusste bereits vor der Berufsausübung, dass ich nicht viel Geld verdienen werde.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach einfacher, wenn man früh Kinder hat und sich gut organisieren kann.",
            "Musiker/in",
            "Bodo"
            },
             {
            "Als ich fünf Jahre alt war, träumte ich davon, die Person zu werden, welche die Glocken läutet (bitte nicht lachen).",
            "Als ich 13 Jahre alt war, wollte ich Schriftsteller werden. Ich schrieb kleine Novellen der Art «Fünf Freunde».",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps von Personen, die diese Tätigkeit ausübten.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, war meine Vorstellung des Berufs sehr idealistisch. Ich stellte mir vor, dass ein Radiomoderator die Musik spielen konnte, die er mag.",
            "Das Attraktivste an meinem Beruf war für mich die Musik, die Technik und die Tatsache, mit Enthusiasten zu arbeiten.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zur Ausbildung, dem Lohn und der Beständigkeit dieser Karriere.",
            "Am ersten Tag in meinem Beruf dachte ich: Das ist verrückt! Ich konnte meinen Traum zum Beruf machen.",
            "Das Schwierigste in Verbindung mit diesem Beruf ist zweifellos, trotz dem Lauf des Lebens immer guter Laune zu sein.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das, einige Personen bescheidener zu machen. ;)",
            "Was ich an meinem Beruf niemals ändern würde, ist die Leidenschaft, mit der alle ihren Beruf ausüben.",
            "Die Tatsache, sich in einer eingeschworenen Gemeinschaft zu entwickeln, motiviert mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt bei den Radios, die immer formatierter sind, insbesondere auf musikalischer Ebene.",
            "Eine Berufskarriere oder einen klassischen akademischen Berufsweg vorsehen, falls die Radiokarriere scheitert.",
            "Der Entscheid für diesen Beruf war für mich teilweise schwierig, doch ich bereue ihn nicht.",
            "Ich hätte nie gedacht, dass sich dieser Beruf mit den neuen Technologien so stark entwickeln würde.",
            "Ich wusste vor meiner Berufsausübung, dass dieser Beruf in jeder Hinsicht eine Berufung ist.",
            "Familien- und Berufsleben zu vereinen ist in diesem Beruf meiner Meinung nach machbar; doch muss man sich Grenzen setzen können.",
            "Radiomoderator/in",
            "Cord"
            },
          {
            "",
            "Als ich 13 Jahre alt war, wollte ich Erzieher werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps von Einrichtungsleiterinnen.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, dachte ich, dass mit Kindern zu arbeiten einfacher ist als mit Erwachsenen.",
            "Das Attraktivste an meinem Beruf war für mich die Spontanität der Kinder, sie können ihre Emotionen noch nicht verbergen.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zur Armee!",
            "Am ersten Tag meiner Berufsausübung dachte ich, dass es emotional zu schwierig ist und ich nicht lange durchhalten werde.",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich das Leiden.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das momentan nichts.",
            "Was ich an meinem Beruf niemals ändern möchte, ist der Kontakt mit den Kindern.",
            "Der Spass, das Lachen und die Fragen der Kinder motivieren mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt bei den Sicherheitsnormen, der Sterilität der Kinder und der Intoleranz gegenüber dem Unterschied.",
            "Vor allem machen, was dir gefällt.",
            "Der Entscheid für diesen Beruf war für mich eine ständige Entdeckungsreise, ohne Langeweile.",
            "Ich hätte niemals gedacht, dass mir dieser Beruf so viel geben würde.",
            "Bereits vor der Berufsausübung wusste ich, dass dieser Beruf die richtige Wahl war.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist meiner Meinung nach in diesem Beruf möglich, wenn man dazu bereit ist, an Abenden oder Wochenenden zu arbeiten.",
            "Soziokulturelle/r Animator/in",
            "Detlef"
            },
            {
            "",
            "Als ich 13 Jahre alt war, wollte ich Chemiker werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps von meinen Brüdern.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, war die Vorstellung des Berufs ein wenig idealistisch.",
            "Das Attraktivste an meinem Beruf war das Neue.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zum Ergebnis meines Einrittstests.",
            "Am ersten Tag in meinem Beruf dachte ich... Endlich ist das Studium fertig!",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich, jeden Tag neue Dinge zu lernen.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das, weniger Stress zu haben.",
            "Was ich an meinem Beruf niemals ändern möchte, ist es, jeden Tag zu lernen.",
            "Das Neue motiviert mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt bei allem!!",
            "Beim Programmieren gibt es jeden Tag neue Herausforderungen. Ein wenig wie ein Spiel.",
            "Der Entscheid für diesen Beruf war richtig, doch trotz aller guten Seiten möchte ich gerne etwas anderes machen.",
            "",
            "",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach möglich.",
            "Informatikingenieur/in",
            "Eike"
            },
            {
            "",
            "Koch auf einem Boot rund um die Welt.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stammten die nützlichsten Tipps von einer Bibliothekarin.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich die Vorstellung eines Berufs, in dem ich viel lesen konnte.",
            "Das Attraktivste an meinem Beruf war, zu lernen, entdecken, über das lesen zu reisen.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu den Personen, die ich treffen werde, und zu den Schwierigkeiten meiner Aufgaben.",
            "Am ersten Tag in meinem Beruf dachte ich... Der Leiter, der mich empfangen hat, ist sehr sympathisch.",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich, der technischen Entwicklung zu folgen, ohne ein Sklave davon zu werden.",
            "Wenn ich etwas an meinem Beruf ändern könnte, hätte ich gerne mehr Zeit zum Lesen anderer Sachen als nur Berichte.",
            "Was ich niemals an meinem Beruf ändern würde, sind die schönen und guten Bücher, vorzugsweise auf Papier.",
            "Das Interesse und die Vielseitigkeit der Arbeit sowie meine Kolleginnen und Kollegen wieder zu treffen motivieren mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt im Informatikbereich und bei den Erwartungen unserer Kundinnen und Kunden/Leserinnen und Leser.",
            "Es ist ein wunderbarer Beruf, doch man hat nicht genug Zeit, um zu lesen.",
            "Durch den Entscheid für diesen Beruf habe ich meine Seelenverwandte gefunden.",
            "Ich hätte nie gedacht, dass ich so lange in diesem Beruf bleiben würde, ohne mich zu langweilen.",
            "Ich wusste vor der Ausübung dieses Berufs, dass ich nach einigen Jahren mit dem gesparten Geld bis ans Ende der Welt reisen würde!",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach sehr einfach; ich habe lange Teilzeit gearbeitet, 50 und 75\u00A0%, um die Betreuung der Kinder aufzuteilen.",
            "Bibliothekar/in",
            "Falk"
            },
            {
            "",
            "",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, habe ich nicht auf Ratschläge gehört, sondern selbst gewählt!",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich die Vorstellung, dass dieser Beruf genau das ist, was ich machen will.",
            "Das Attraktivste an meinem Beruf war für mich alles, was manuell vonstatten geht.",
            "",
            "Am ersten Tag in meinem Beruf dachte ich... Endlich bin ich hier!",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich, die Dinge richtig zu machen ‒ denn davon hängen Leben ab!",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das nichts, denn er gefällt mir so.",
            "Was ich niemals an meinem Beruf ändern würde... Nichts, doch es gibt immer etwas zu verbessern!",
            "Es motiviert mich, morgens aufzustehen und zur Arbeit zu gehen, dass ich das, was ich mache, liebe!",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen in der Entwicklung der Technik festgestellt.",
            "Tu es! Es ist ein super Beruf.",
            "Der Entscheid für diesen Beruf war für mich eine Offenbarung; ich liebe, was ich tue, ich reise auch in andere Länder und treffe Personen aus verschiedenen Kulturkreisen.",
            "Ich hätte niemals gedacht, dass ich in diesem Beruf in Berührung mit so ausgereiften Spitzentechnologien kommen würde.",
            "",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach machbar.",
            "Büchsenmacher/in Kampfflugzeug",
            "Gero"
            },
            {
            "Als ich fünf Jahre alt war, wollte ich Tierarzt werden.",
            "Als ich 13 Jahre alt war, wollte ich Arzt werden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, habe ich nicht auf viele gehört, da jeder seine eigene Meinung hatte.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich keine genaue Vorstellung des Berufs; er hat mehrere Facetten, je nach Unternehmen oder Organisation, in dem man ihn ausübt.",
            "Als ich meinen Beruf wählen musste, war die ‒ utopische? ‒ Idee, dass ich helfen könnte.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu den Rahmenbedingungen ‒ sind es interessante, nette Leute ‒ und zur grundlegenden Arbeit, wie zu meinem Handlungsspielraum.",
            "",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich, seine Integrität und seine Werte zu behalten.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das die Vorstellung, welche die Leute vom Beruf haben.",
            "",
            "Die Tatsache, Leute zu treffen, motiviert mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt, wie dass das Recht immer sicherheitsbezogener, zwingender und weniger sozial wird.",
            "Sicher sein, dass sie oder er nicht ins Ausland will.",
            "Der Entscheid für diesen Beruf war für mich ein Fehler.",
            "Ich hätte niemals gedacht, dass dieser Beruf so restriktiv ist. Ich hätte gedacht, dass er mehr Möglichkeiten bietet.",
            "Vor der Berufsausübung wusste ich absolut nichts über diesen Beruf. Ich hatte keine genaue Vorstellung.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach möglich, so wie es in allen Berufen sein sollte.",
            "Jurist/in",
            "Hauke"
            },
            {
            "",
            "",
            "",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich eine Vorstellung der Freiheit und Kreativität.",
            "Das Attraktivste an meinem Beruf war die Unabhängigkeit, keinen Chef zu haben, die Selbstständigkeit; mein eigenes Unternehmen zu gründen und aufzubauen.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zur Art, wie ich von Null an etwas erschaffen könnte.",
            "Am ersten Tag in meinem Beruf dachte ich... Ich erwarte sehnlichst die ersten Einkommenseingänge.",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich, langfristig die Motivation zu behalten.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das mehr Selbstständigkeit gegenüber dem Auftraggeber.",
            "Was ich an meinem Beruf niemals ändern möchte, sind Atmosphäre und Arbeitsklima.",
            "Die Tatsache, für Kinder, die Hilfe benötigen, zu arbeiten und ihnen eine Schulbildung zu ermöglichen, motivieren mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen bei der Organisation zur Finanzierung und beim Gesetzesrahmen festgestellt.",
            "Ein Gleichgewicht zwischen Beruf und Privatleben zu finden.",
            "Der Entscheid für diesen Beruf war für mich die Fortsetzung meines Gelernten und meiner früheren Berufstätigkeiten.",
            "Ich hätte niemals gedacht, dass dieser Beruf so eng mit dem Erziehungs- und Sozialwesen zusammenhängen würde.",
            "Ich wusste vor der Berufsausübung, dass ich diesen Beruf lieben würde.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach möglich, da ich in einer öffentlichen Organisation mit relativ flexiblen Arbeitszeiten und Heimarbeitmöglichkeiten arbeite.",
            "Finanzdirektor/in",
            "Ingo"
            },
            {
            "",
            "",
            "Ich habe nicht viele Tipps erhalten. Vielmehr habe ich die Beispiele in meinem Umfeld (Freunde, Familie) angeschaut.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich eine ziemlich richtige Vorstellung des Berufs. :o)...basierend auf einem Unternehmenspraktikum.",
            "Was den Beruf für mich am attraktivsten machte, war Neues zu erfinden.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zur Spezialisierung in einem spezifischen Beruf und zum Verzicht auf andere Studienbereiche, die mich auch interessiert hätten.",
            "Am ersten Tag meiner Berufsausübung dachte ich, dass es bis zu meiner Pensionierung noch 40 Jahre dauert.  ... dass ich Schwierigkeiten haben werde, mich mit meinem Chef zu verstehen.",
            "",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das nichts.",
            "Was ich an meinem Beruf niemals ändern möchte, ist der bereichsübergreifende Aspekt, die Partnerschaften.",
            "Die Tatsache, dass mein Beruf der Gesellschaft hilft, motiviert mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt bei den zur Verfügung stehenden Technologien, den Interaktionen mit verschiedenen Bereichen und beim Frauenanteil an der EPFL.",
            "Es ist ein sehr spannender Beruf mit vielen Facetten, und viele finden sich darin wieder.",
            "Der Entscheid für diesen Beruf war für mich richtig.",
            "Ich hätte niemals gedacht, dass dieser Beruf so vielseitig ist.",
            "Ich wusste vor der Berufsausübung, dass dieser Beruf hauptsächlich von Männern ausgeübt wird  ...",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach schwierig, besonders in der Schweiz: - Für Männer ist es (noch?) nicht wirklich selbstverständlich, Teilzeit zu arbeiten. - Bei Frauen wird es oft als mangelnder Einsatz gegenüber der Arbeit angesehen, wenn sie Zeit in die Familie investiert.",
            "Ingenieur/in",
            "Jost"
            },
            {
            "",
            "Als ich 13 Jahre alt war, träumte ich davon, mich selbst um Kinder zu kümmern.",
            "",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, konnte ich mir etwas anderes gar nicht vorstellen.",
            "",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir die Frage: Kann mich dieser Beruf das ganze Leben lang interessieren?",
            "Am ersten Tag in meinem Beruf dachte ich... Welches Glück ich habe, hier anstatt in einer Fabrik zu sein.",
            "Das Schwierigste an meinem Beruf ist zweifellos zu wissen, was man mit all den schwierigen Geschichten, die man hört, anfangen soll.",
            "In meinem Beruf würde ich etwas ändern: Ich würde mich nur um Familien in schwierigen sozialen Verhältnissen kümmern.",
            "Ich weiss nicht, ob es etwas gibt, dass ich an meinem Beruf nicht ändern würde.",
            "Der Eindruck, für etwas gut zu sein, motiviert mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt bei der Schwierigkeit der Jugendlichen, einen Beruf und eine Arbeit zu finden.",
            "Es muss noch viel erfunden werden.",
            "Der Entscheid für diesen Beruf war für mich ganz selbstverständlich.",
            "",
            "Vor der Ausübung dieses Berufs hatte ich ein ganz anderes Bild von dem Beruf, den ich heute ausübe.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach zweifellos relativ einfach. Jedoch nicht zwangsweise in meinem Fall.",
            "Kinder- und Jugendpsychiater/in",
            "Kai"
            },
                                       {
            "",
            "Als ich 13 Jahre alt war, war ich völlig ratlos.",
            "Mein Bruder und meine Schwester.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, hatte ich eine sehr abstrakte Vorstellung des Berufs.",
            "Das Attraktivste an meinem Beruf war, einen Tag eine wissenschaftliche Entdeckung zu machen und Spitzentechnologien anwenden zu können.",
            "Zu dem Zeitpunkt, als ich meinen Beruf wählen musste, stellte ich mir Fragen zu einem möglichen Scheitern.",
            "Am ersten Tag in meinem Beruf dachte ich... Wow, ich verstehe rein gar nichts!",
            "Das Schwierigste im Zusammenhang mit diesem Beruf ist sicherlich, langfristig die Motivation zu behalten.",
            "Wenn ich eine Sache an meinem Beruf ändern könnte, wäre das, einen unbefristeten Arbeitsvertrag zu erhalten.",
            "Was ich an meinem Beruf niemals ändern möchte, ist die Freiheit, die er mir bietet.",
            "Die Arbeitsatmosphäre motiviert mich, morgens aufzustehen und zur Arbeit zu gehen.",
            "Seit ich meine Arbeit in diesem Beruf aufgenommen habe, habe ich Veränderungen festgestellt bei meinem Kontostand (nicht schlecht).",
            "Es ist nicht immer einfach, doch du wirst die Möglichkeit haben, dein eigener Chef zu sein.",
            "Der Entscheid für diesen Beruf war für mich eine Chance.",
            "Ich hätte niemals gedacht, dass dieser Beruf wirklich existieren könnte.",
            "Ich wusste, bevor ich diesen Beruf ausübte, dass ich ihn gerne mögen würde.",
            "Die Vereinbarkeit von Familien- und Berufsleben ist in diesem Beruf meiner Meinung nach schwierig, aber möglich.",
            "EPFL-Doktorand/in",
            "Lennart"
            }
        };
    }
}
