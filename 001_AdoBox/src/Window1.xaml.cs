/*
 * Builds the TV view's player panels in code and exposes setters, indexed by player, that repaint
 * them, along with the question, the two answers and the answer's author. The constructor makes
 * one Border per player and keeps each part in parallel arrays, so every setter reaches its
 * element as array[i]. Slots start hidden until ShowPlayer. Per round, setCapitals dims both
 * answers and hides the author, setCorrectAnswer loads the author, and showWinAnswer lights one
 * side and shows whatever author is set at that moment.
 */
using System;
using System.IO;
using System.Media;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media;
using System.Windows.Media.Imaging;
using System.Windows.Shapes;

namespace AdoBox
{
    /// <summary>
    /// The TV window: the question, the two answers (left is the yellow/boy button, right the
    /// green/girl one), the author of the answer and a slot for each of the ten players.
    /// </summary>
    public partial class Window1 : Window
    {
        /// <summary>
        /// Sizes every per-player array, so valid indexes are 0 to 9. Only setButtonPress and
        /// setVotedIcon ignore an index of 10 or more; the other setters throw
        /// IndexOutOfRangeException on it, and all of them throw on a negative index.
        /// </summary>
        private const int PLAYERS = 10;

        private Border[] slots = new Border[PLAYERS];
        private TextBlock[] names = new TextBlock[PLAYERS];
        private Ellipse[] greenLights = new Ellipse[PLAYERS];
        private Ellipse[] yellowLights = new Ellipse[PLAYERS];
        private TextBlock[] voted = new TextBlock[PLAYERS];
        /// <summary>
        /// The second index follows IconMarks: [i,0] is ●, [i,1] is ✖ and [i,2] is ★.
        /// </summary>
        private TextBlock[,] votedIcons = new TextBlock[PLAYERS, 3];
        private WrapPanel[] coins = new WrapPanel[PLAYERS];

        private static readonly Brush LightOff = new SolidColorBrush(Color.FromRgb(0x40, 0x40, 0x40));
        /// <summary>
        /// Half-transparent black (alpha 0x80 of 0xFF), shared by every slot's background and by
        /// the unlit answer boxes.
        /// </summary>
        private static readonly Brush Dim = new SolidColorBrush(Color.FromArgb(0x80, 0, 0, 0));
        private static readonly string[] IconMarks = { "●", "✖", "★" };

        public Window1()
        {
            InitializeComponent();

            for (int i = 0; i < PLAYERS; i++)
            {
                StackPanel slot = new StackPanel();

                names[i] = new TextBlock() { Foreground = Brushes.White, FontSize = 28, FontWeight = FontWeights.Bold, TextAlignment = TextAlignment.Center, TextTrimming = TextTrimming.CharacterEllipsis };
                slot.Children.Add(names[i]);

                StackPanel lights = new StackPanel() { Orientation = Orientation.Horizontal, HorizontalAlignment = HorizontalAlignment.Center };
                yellowLights[i] = new Ellipse() { Width = 40, Height = 40, Margin = new Thickness(4), Fill = LightOff };
                greenLights[i] = new Ellipse() { Width = 40, Height = 40, Margin = new Thickness(4), Fill = LightOff };
                lights.Children.Add(yellowLights[i]);
                lights.Children.Add(greenLights[i]);
                slot.Children.Add(lights);

                StackPanel marks = new StackPanel() { Orientation = Orientation.Horizontal, HorizontalAlignment = HorizontalAlignment.Center, Height = 40 };
                // The check uses Hidden so it keeps its space, while the icons below use Collapsed
                // so the visible ones close up next to it.
                voted[i] = new TextBlock() { Text = "✔", Foreground = Brushes.White, FontSize = 28, Margin = new Thickness(4, 0, 4, 0), Visibility = Visibility.Hidden };
                marks.Children.Add(voted[i]);
                for (int k = 0; k < 3; k++)
                {
                    votedIcons[i, k] = new TextBlock() { Text = IconMarks[k], Foreground = Brushes.Orange, FontSize = 28, Margin = new Thickness(4, 0, 4, 0), Visibility = Visibility.Collapsed };
                    marks.Children.Add(votedIcons[i, k]);
                }
                slot.Children.Add(marks);

                coins[i] = new WrapPanel() { HorizontalAlignment = HorizontalAlignment.Center, MinHeight = 20 };
                slot.Children.Add(coins[i]);

                // The transparent border is where setWinner later paints gold.
                slots[i] = new Border() { Width = 170, Margin = new Thickness(5), Padding = new Thickness(5), CornerRadius = new CornerRadius(8), BorderThickness = new Thickness(4), BorderBrush = Brushes.Transparent, Background = Dim, Child = slot, Visibility = Visibility.Hidden };
                players.Children.Add(slots[i]);
            }
        }

        public void ShowPlayer(int i)
        {
            // Takes back a gold winner border left from an earlier game.
            slots[i].BorderBrush = Brushes.Transparent;
            slots[i].Visibility = Visibility.Visible;
        }

        /// <summary>
        /// Hidden keeps the slot's place in the row; collapsed closes the gap.
        /// </summary>
        public void HidePlayer(int i, bool collapse)
        {
            slots[i].Visibility = collapse ? Visibility.Collapsed : Visibility.Hidden;
        }

        public bool IsPlayerVisible(int i)
        {
            return slots[i].Visibility == Visibility.Visible;
        }

        public void setPlayerName(int i, string name)
        {
            names[i].Text = name;
        }

        /// <summary>
        /// green: the girl button (lower bit), yellow: the boy button (upper bit).
        /// </summary>
        public void setButtonPress(int i, bool green, bool yellow)
        {
            // Only the upper bound is checked; a negative index still throws.
            if (i >= PLAYERS) return;
            greenLights[i].Fill = green ? Brushes.LimeGreen : LightOff;
            yellowLights[i].Fill = yellow ? Brushes.Gold : LightOff;
        }

        public void setVoted(int i, bool on)
        {
            voted[i].Visibility = on ? Visibility.Visible : Visibility.Hidden;
        }

        public void setVotedIcon(int i, bool a, bool b, bool c)
        {
            if (i >= PLAYERS) return;
            votedIcons[i, 0].Visibility = a ? Visibility.Visible : Visibility.Collapsed;
            votedIcons[i, 1].Visibility = b ? Visibility.Visible : Visibility.Collapsed;
            votedIcons[i, 2].Visibility = c ? Visibility.Visible : Visibility.Collapsed;
        }

        public void showCoins(int i, int points)
        {
            // Clearing first makes each call replace the coins: showCoins(i, 3) then showCoins(i,
            // 2) leaves two. Zero or a negative count leaves the row empty.
            coins[i].Children.Clear();
            for (int k = 0; k < points; k++)
            {
                coins[i].Children.Add(new Ellipse() { Width = 18, Height = 18, Margin = new Thickness(2), Fill = Brushes.Gold, Stroke = Brushes.DarkGoldenrod });
            }
        }

        /// <summary>
        /// Sets both answers and takes back the highlight and the author of the previous round.
        /// </summary>
        public void setCapitals(string left, string right)
        {
            leftAnswer.Text = left;
            rightAnswer.Text = right;
            // Both boxes go back to Dim, so no highlight from the previous round survives.
            leftBox.Background = rightBox.Background = Dim;
            author.Visibility = Visibility.Collapsed;
        }

        /// <summary>
        /// Lights up one answer (0 left, 1 right) and shows the author, if one is set.
        /// </summary>
        public void showWinAnswer(int side)
        {
            Border win = side == 0 ? leftBox : rightBox;
            Border other = side == 0 ? rightBox : leftBox;
            // The highlight is a copy of the winning box's own border color. The cast needs that
            // border brush to be a SolidColorBrush, or it throws InvalidCastException.
            win.Background = ((SolidColorBrush)win.BorderBrush).Clone();
            other.Background = Dim;
            // An empty name means no author was set, so the author panel stays collapsed.
            if (authorName.Text.Length > 0)
            {
                author.Visibility = Visibility.Visible;
            }
        }

        public void ShowQuestion(string text)
        {
            question.Text = text;
        }

        /// <summary>
        /// The author of the answer: photo, name and job, kept back until showWinAnswer. The photo
        /// is people/&lt;name&gt;.jpg under the working directory, with é, è and ë read as e, the
        /// rule QuestionsCheckImages checks at start. Empty strings clear it.
        /// </summary>
        public void setCorrectAnswer(string name, string job)
        {
            authorName.Text = name;
            authorJob.Text = job;
            authorPhoto.Source = null;
            // Only the file name is changed, and only lowercase é, è and ë. For example, "Zoé"
            // gives .../people/Zoe.jpg, while É stays as it is.
            string photo = Directory.GetCurrentDirectory() + "/people/" + (name + ".jpg").Replace('é', 'e').Replace('è', 'e').Replace('ë', 'e');
            // An empty name collapses the author; otherwise visibility is left as it was, so the
            // author stays hidden until showWinAnswer. A missing photo leaves the image empty but
            // keeps the name and job.
            if (name.Length == 0)
            {
                author.Visibility = Visibility.Collapsed;
            }
            else if (File.Exists(photo))
            {
                // The path is absolute, built from the working directory, so it can serve as the
                // Uri directly.
                authorPhoto.Source = new BitmapImage(new Uri(photo));
            }
        }

        public void setBackgroundOpacity(double value)
        {
            background.Opacity = value;
        }

        public void setWinner(int i)
        {
            slots[i].BorderBrush = Brushes.Gold;
            // Overwrites the question with the winner's name and puts "wins!" on a second line;
            // the next ShowQuestion replaces it.
            question.Text = names[i].Text + "\nwins!";
        }

        public void playButtonPress(int i)
        {
            // The player index is not used. Each press builds a new SoundPlayer, and Play starts
            // the sound without waiting for it to finish.
            new SoundPlayer(Directory.GetCurrentDirectory() + "/sounds/button.wav").Play();
        }

        public void playCoin()
        {
            new SoundPlayer(Directory.GetCurrentDirectory() + "/sounds/coin.wav").Play();
        }
    }
}
