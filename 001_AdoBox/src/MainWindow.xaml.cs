/*
 * Runs a two-answer quiz played with a button box on a serial port, with a second window (win1)
 * showing the game on a TV. The constructor lists serial ports through WMI and preselects one
 * whose caption contains "arduino". A click opens that port at 19200 baud and calls NextState,
 * which picks the visible group box, sets initState and sends command bytes to the box. A 50 ms
 * timer copies incoming bytes into a 256-byte ring buffer and decodes box packets according to
 * initState. A one-shot timer shows each question later, and a 1 s timer then steps through the
 * answer reveal before the next round, a tie-break final round or a new game. The playerInfo array
 * and the ring-buffer fields are shared by all these handlers.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Windows.Input;
using System.Windows.Media;
using System.Windows.Controls.Primitives;

using System.Diagnostics;
using System.Threading;
using System.Media;
using System.Management;
using Screen = System.Windows.Forms.Screen;

namespace AdoBox
{
    /// <summary>
    /// Interaction logic for MainWindow.xaml
    /// </summary>
    /// 
    /// <exclude/>
    public partial class MainWindow : Window
    {
        /// <summary>
        /// Game display window. It stays null until Button_Click2 creates it, so every display call
        /// is guarded by a null check.
        /// </summary>
        private Window1 win1;
        /// <summary>
        /// Debug window, created hidden in the constructor. WriteToBox logs each byte sent to the
        /// box here, and timer_Tick logs each box packet. Typing "debug" as player 0's name makes
        /// it visible.
        /// </summary>
        private DebugWindows winD;

        /// <summary>
        /// Created on the first successful Button_Click and set back to null if Open throws.
        /// NextState states 2 to 4, timer_Tick and the question timers use it without a null check,
        /// so they rely on a connection made first.
        /// </summary>
        private System.IO.Ports.SerialPort port;
        /// <summary>
        /// Polls the port every 50 ms through timer_Tick. It is created disabled and only started
        /// in NextState(1) once a port exists.
        /// </summary>
        private System.Windows.Forms.Timer timer;
        /// <summary>
        /// timer_Tick switches on this value to decide how a 0xC0-header packet is decoded.
        /// </summary>
        private int initState;  // 0: start, 1:welcome, 2: question, 3: play round, 4: end round
        
        /// <summary>
        /// Last 2-bit button state seen for each player during name entry: bit 0 for green, bit 1
        /// for yellow. The controls are only updated when a player's state differs from the value
        /// stored here.
        /// </summary>
        private byte[] iTempButtonState = new byte[MAX_PLAYER];

        /// <summary>
        /// Ring buffer for bytes from the box. A new byte goes to (AdoBoxBytesIndex +
        /// AdoBoxBytesToRead) % 256, so with index 250 and 10 unread bytes the next byte lands at
        /// slot 4.
        /// </summary>
        private byte[] AdoBoxBytes = new byte[256];
        /// <summary>
        /// Slot of the oldest unread byte. It always advances modulo 256.
        /// </summary>
        private int AdoBoxBytesIndex;
        /// <summary>
        /// Number of unread bytes after AdoBoxBytesIndex. It is set to zero together with the index
        /// whenever the port's input buffer is discarded.
        /// </summary>
        private int AdoBoxBytesToRead;

        private String []Answers = new string[2];
        /// <summary>
        /// Set by RadioButton2_Checked. It chooses between the country/capital data and the
        /// question sets when a question is picked.
        /// </summary>
        private bool bIsCapitalGame;
        /// <summary>
        /// timerWin_Tick passes this value to showWinAnswer to reveal the correct side, and later
        /// passes the other side.
        /// </summary>
        private int iRightAnswerIndex;  // 0: Left Button is Right Button --- 1: Right Button is Right Button
        /// <summary>
        /// Compared with a player's iButtonState when scoring. 2 matches a press with bit 1 set,
        /// and 1 matches a press with only bit 0 set. Each question picker sets it together with
        /// iRightAnswerIndex: index 0 with 2, index 1 with 1.
        /// </summary>
        private int iRightAnswer;

        /// <summary>
        /// Text that the delayed timers show. In the capital game it is the country name, which is
        /// wrapped in a question. Otherwise it is the first two question fields joined by a blank
        /// line.
        /// </summary>
        private string Question = "";

        /// <summary>
        /// Sizes the per-player arrays. Most loops in this window only cover the first 10 slots,
        /// which have name boxes and display positions.
        /// </summary>
        private const int MAX_PLAYER = 16;
        private const byte BOY = 2;
        private const byte GIRL = 1;

        /// <summary>
        /// Counted in NextState(2) as the players with a non-empty name. A normal round ends when
        /// iTotalAnswers reaches this count.
        /// </summary>
        private int iTotalPlayers;      // number of
        /// <summary>
        /// Reset at the start of states 2, 3 and 4. It counts accepted presses and, in the final
        /// round, also the players who are out of it.
        /// </summary>
        private int iTotalAnswers;      // number of
        /// <summary>
        /// Replaced by RadioButton_Checked with the number at the start of the chosen option's
        /// text.
        /// </summary>
        private int iTotalQuestions = 10;
        /// <summary>
        /// Reset in NextState(1) and incremented every time a question is put up, including the
        /// final round. After a tie-break it therefore exceeds iTotalQuestions, which timerWin_Tick
        /// uses to detect the end of the game.
        /// </summary>
        private int iCurrentQuestionNumber;

        /// <summary>
        /// Per-player state. Because this is a struct stored in an array, every update goes through
        /// playerInfo[i] directly; assigning an element to a local variable would change only a
        /// copy.
        /// </summary>
        public struct PlayerInfo
        {
            /// <summary>
            /// During name entry this counts box packets while the green bit is held and wraps from
            /// 10 back to 0. A release or a yellow press resets it to -1.
            /// </summary>
            public int iFemale;       // -1 : unused Button   0,1,2... : Button is Pressed
            public int iMale;       // -1 : unused Button   0,1,2... : Button is Pressed
            public int iPoints;     // current Points of the player
            /// <summary>
            /// Besides 1 and 2, the final round uses 3 to mark a player who takes no part or whose
            /// answer was reported through the single-player field of a packet. Only state 0
            /// accepts a new press.
            /// </summary>
            public int iButtonState;    // 0: waiting for button   1: BLUE   2: RED 
            /// <summary>
            /// In the final round, players who take part start at 5 and the others at 0. A ranked
            /// press sets 1 to 4 from its slot in the packet, and only those values are searched
            /// when scoring.
            /// </summary>
            public int iPosition;   //when final round is played, The answer of all players is sorted on iPosition, up in Time
            public string sName;
        }
        PlayerInfo[] playerInfo = new PlayerInfo[MAX_PLAYER];


        /// <summary>
        /// Sizes and centres the control window, reports the question counts, prepares the poll
        /// timer, fills the port list, clears all player slots and optionally starts the external
        /// audio program.
        /// </summary>
        public MainWindow()
        {
            InitializeComponent();

            Width = 320;
            Height = 540;

            // Centres the window on the primary screen. On a 1920x1080 screen, Left = (1920 - 320)
            // / 2 = 800 and Top = (1080 - 540) / 2 = 270.
            Left = ((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Width) / 2);
            Top = ((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Height) / 2);


            infobox.Text = "Connect your PC with a Full-HD (1920x1080) TV.\n" +
                            "Connect your ADO BOX.\n\n" +
                            "Questions found: ";
            infobox.Text += Country.countries.GetLength(0) + " countries\n";
            infobox.Text += Questions.usersBoys.GetLength(0) + " boys FR, " +
                            Questions.usersGirls.GetLength(0) + " girls FR\n";
            infobox.Text += Fragen.usersBoys.GetLength(0) + " boys DE, " +
                            Fragen.usersGirls.GetLength(0) + " girls DE\n";

            // Created disabled. It is started in NextState(1) only once the port exists, because
            // timer_Tick reads port.BytesToRead without a check.
            timer = new System.Windows.Forms.Timer();
            timer.Interval = 50; // 50ms
            timer.Enabled = false;
            timer.Tick += new EventHandler(timer_Tick);


            Questions.QuestionsCheckImages();
            Fragen.QuestionsCheckImages();

            //Search for Ado BOX:
            using (var searcher = new ManagementObjectSearcher(@"SELECT * FROM WIN32_SerialPort"))
            {
                
                // Only names known both to SerialPort and to the WMI Win32_SerialPort query end up
                // in the list, because of the join below.
                string[] portnames = System.IO.Ports.SerialPort.GetPortNames();
                   // The outer loop runs once for each WMI port, but the comNames.Count check lets
                   // only the first pass build the list, so entries are not added twice.
                   foreach (var manObj in searcher.Get())
                    {
                        if (comNames.Count == 0)
                        {
                            // Runs the query a second time and materialises it, so the join can
                            // look up DeviceID and Caption for each port name.
                            var ports = searcher.Get().Cast<ManagementBaseObject>().ToList();


                            // Builds entries such as "COM3 - Arduino Uno (COM3)". The loop below
                            // turns that into "Arduino Uno " for display and "COM3" for comNames.
                            var tList = (from n in portnames
                                         join p in ports on n equals p["DeviceID"].ToString()
                                         select n + " - " + p["Caption"]).ToList();


                            foreach (string s2 in tList)
                            {
                                string s = s2;
                                // Cuts at the first dash plus the following space. Then, if a "("
                                // remains, cuts everything from there on.
                                if (s.IndexOf("-") > 0)
                                {
                                    s = s.Substring(s.IndexOf("-") + 2);
                                }
                                if (s.IndexOf("(") > 0)
                                {
                                    s = s.Substring(0, s.IndexOf("("));
                                }
                                comlist.Items.Add(s);

                                // comNames is kept parallel to comlist.Items, so Button_Click can
                                // turn the selected index into the port name.
                                comNames.Add(s2.Substring(0, s2.IndexOf(" - ")));
                            }
                        }
                    }
            }
            // The loop does not break, so if several captions contain "arduino" (ignoring case),
            // the last one stays selected.
            for (int i = 0; i < comlist.Items.Count; i++)
            {
                if (comlist.Items[i].ToString().IndexOf("arduino", StringComparison.OrdinalIgnoreCase) >= 0)
                {
                    comlist.SelectedIndex = i;
                }
            }

            // Closing this window ends the application, even while the display and debug windows
            // are still open.
            Application.Current.ShutdownMode = System.Windows.ShutdownMode.OnMainWindowClose;

            winD = new DebugWindows();
            winD.Visibility = Visibility.Hidden;

            // init Scoreboard:

            for (int i = 0; i < MAX_PLAYER; i++)
            {
                playerInfo[i].iButtonState = 0;
                playerInfo[i].iFemale = -1;
                playerInfo[i].iMale = -1;
                playerInfo[i].iPoints = 0;
                playerInfo[i].iPosition = 0;
                playerInfo[i].sName = "";
            }

            //check for sound control programm, and start it if it's not already running
            if (Properties.Settings.Default.avr)
            {

                // Any running process whose name contains "AVR Audio" counts as already running.
                // The executable is started by a relative path, so it is resolved against the
                // current directory.
                bool bIsAVRAudioRunning = false;
                foreach (Process pr in Process.GetProcesses())
                {

                    if (pr.ProcessName.Contains("AVR Audio"))
                    {
                        bIsAVRAudioRunning = true;
                    }
                }
                if (!bIsAVRAudioRunning)
                {
                    var proc = new ProcessStartInfo("AVR\\AVR Audio Guard.exe");
                    Process.Start(proc);
                }
            }
        }
        /// <summary>
        /// Port names such as "COM3", stored at the same indexes as the matching comlist entries.
        /// </summary>
        List<string> comNames = new List<string>();


        /// <summary>
        /// Opens the selected port once, then restarts name entry on every click. If a display
        /// exists, it first shows "GAME OVER" and clears the answers and the question.
        /// </summary>
        private void Button_Click(object sender, RoutedEventArgs e)
        {
            if (comlist.SelectedIndex < 0)
            {
                MessageBox.Show("No serial PORT selected!\nPlease plug in ADO BOX and select the COM port.", "Error",
                                MessageBoxButton.OK, MessageBoxImage.Hand);
                return;
            }
            if (port == null)
            {
                // Uses the parallel comNames list, so the real port name is used and not the
                // caption text.
                port = new System.IO.Ports.SerialPort(comNames[comlist.SelectedIndex]);
                port.BaudRate = 19200;
                port.Parity = System.IO.Ports.Parity.None;
                port.StopBits = System.IO.Ports.StopBits.One;
                // A write that cannot finish within 500 ms throws a TimeoutException. WriteToBox
                // does not catch it.
                port.WriteTimeout = 500;

                try
                {
                    // When Open fails, port is dropped again, so a later click creates and opens
                    // the selected port here.
                    port.Open();
                    // Set here even though NextState(1) sets the same value again. The open port
                    // is kept across clicks and reopened there if it was closed.
                    initState = 1;
                }
                catch (Exception exc)
                {
                    port.Dispose();
                    port = null;
                    MessageBox.Show("Unable to connect ADO BOX:\n" + exc.ToString(), "Error",
                                MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }
            }


            if (win1 != null)
            {
                win1.setCapitals("GAME", "OVER");
                win1.setCorrectAnswer("", "");
                win1.ShowQuestion("");
            }


            // Also runs when the port was already open, so a repeated click resets points and
            // button states and sends the init bytes again.
            NextState(1);  // init ADO BOX and show name input

        }

        /// <summary>
        /// Writes the first byte of bwrt to the box and logs it in the debug window.
        /// </summary>
        private void WriteToBox(byte[] bwrt)
        {
            port.Write(bwrt, 0, 1);
            // Logs without padding: 0xA1 becomes "0xA1" and 0x05 becomes "0x5".
            winD.AddPC2BOX(string.Format("0x{0:X}", bwrt[0]));
        }

        /// <summary>
        /// Creates the display window once, on the screen that is not primary, and shows it. Later
        /// clicks change nothing once win1 exists.
        /// </summary>
        private void Button_Click2(object sender, RoutedEventArgs e)
        {
            bool bToPrimaryMonitor = false;

            // With a single monitor, Cancel goes on and covers the primary screen, while OK aborts
            // without creating a display.
            if (Screen.AllScreens.Count() == 1)
            {
                if (System.Windows.MessageBox.Show("There is only 1 monitor present on this computer!\n" +
                                "You need 2 monitors.",
                                "Error", MessageBoxButton.OKCancel, MessageBoxImage.Hand) ==
                                MessageBoxResult.Cancel)
                {
                    bToPrimaryMonitor = true;
                }
                else
                {
                    return;
                }
            }

            Screen scr;
            if (bToPrimaryMonitor)
            {
                scr = Screen.AllScreens[0];
            }
            else
            {
                // Takes whichever of the first two screens is not primary. Screens after the
                // second are never chosen.
                scr = Screen.AllScreens[0].Primary ? Screen.AllScreens[1] : Screen.AllScreens[0];
            }

            if (!bToPrimaryMonitor)
            {
                // A resolution other than 1920x1080 only triggers a warning; the window is still
                // placed on that screen.
                if ((scr.Bounds.Width != 1920) || (scr.Bounds.Height != 1080))
                {
                    System.Windows.MessageBox.Show("Monitor 2 has not the expected resolution!\n" +
                                    "Measured resolution on TV: " + scr.Bounds.Width.ToString() + "x" + scr.Bounds.Height.ToString() + ".", 
                                    "Error", MessageBoxButton.OK, MessageBoxImage.Hand);
                }
            }

            if (win1 == null)
            {
                win1 = new Window1();
                if (bToPrimaryMonitor)
                {
                    win1.Width = scr.Bounds.Width;
                    win1.Height = scr.Bounds.Height; 
                    win1.Left = scr.Bounds.Left;
                    win1.Top = scr.Bounds.Top;
                    win1.Show();
                }
                else
                {
                    // Insets the window on the TV. On 1920x1080 it becomes 1860x1040 at offset
                    // (34, 20), leaving 26 px on the right and 20 px at the bottom.
                    win1.Width = scr.Bounds.Width - 60;
                    win1.Height = scr.Bounds.Height - 40;
                    win1.Left = scr.Bounds.Left + 34;
                    win1.Top = scr.Bounds.Top + 20;
                    win1.Show();
                }

                initState = 1;  // will connect ADO BOX and switch to name input, by click the "Connect ADO BOX" Button
            }
        }
        /// <summary>
        /// Switches the control window between name entry (1), the first round (2), later rounds
        /// (3) and the final round (4). It resets the matching player fields and display icons,
        /// clears pending input and sends each state's command bytes. Callers pick the question
        /// afterwards.
        /// </summary>
        private void NextState(int state)
        {
            if (state == 1)         // show name input and init ado box
            {
                groupbox2.Margin = new Thickness(10, 10, 0, 0);

                groupbox1.Visibility = System.Windows.Visibility.Collapsed;
                groupbox2.Visibility = System.Windows.Visibility.Visible;
                groupbox3.Visibility = System.Windows.Visibility.Collapsed;

                iCurrentQuestionNumber = 0;

                // Only the first 10 slots have name boxes and "sex" radio buttons. FindName
                // results are type-checked, so a missing control is skipped.
                for (int i = 0; i < 10; i++)
                {
                    if (this.FindName("sex" + i.ToString() + "0") is RadioButton)
                    {
                        ((RadioButton)this.FindName("sex" + i.ToString() + "0")).IsChecked = true;
                    }
                    string s = string.Format("player{0}", i);
                    if (this.FindName(s) != null)
                    {
                        if (this.FindName(s) is TextBox)
                        {
                            ((TextBox)this.FindName(s)).Background = new SolidColorBrush(Colors.White);
                        }
                    }

                    if (win1 != null)
                    {
                        win1.HidePlayer(i, false);
                    }
                }
                if (win1 != null)
                {
                    win1.setBackgroundOpacity(1.0);
                }

                // Clears scores and button states for all 16 slots but keeps the names, so players
                // typed before stay in place.
                for (int i = 0; i < MAX_PLAYER; i++)
                {
                    playerInfo[i].iButtonState = 0;
                    playerInfo[i].iFemale = -1;
                    playerInfo[i].iMale = -1;
                    playerInfo[i].iPoints = 0;
                    playerInfo[i].iPosition = 0;
                }
                // State 1 is the only state that checks port for null. It is also called from
                // timerWin_Tick after a game ends, when the port is already open.
                if (port != null)
                {
                    if (!port.IsOpen)
                    {
                        port.Open();
                    }
                    // Stale bytes would otherwise be decoded under the new initState. Both the
                    // driver buffer and the ring counters are cleared before the new state is set.
                    port.DiscardInBuffer();
                    AdoBoxBytesIndex = AdoBoxBytesToRead = 0;
                    

                    timer.Start();

                    initState = 1;
                    // Sends 0xA1, 0xA2 and 0xC1 in this order, one byte each. The box's 0xA2 reply
                    // is handled in timer_Tick and sets how many name rows are visible.
                    byte[] bwrt = new byte[2];
                    bwrt[0] = 0xA1;
                    WriteToBox(bwrt);
                    bwrt[0] = 0xA2;
                    WriteToBox(bwrt);
                    bwrt[0] = 0xC1;
                    WriteToBox(bwrt);
                }
            }
            else if (state == 2)    // after pressing "Play!" button
            {
                // Starts a new game. iTotalPlayers is recomputed below from the names entered so
                // far and is not recounted in later rounds.
                iTotalAnswers = 0;
                iTotalPlayers = 0;

                if (win1 != null)
                {
                    for (int i = 0; i < 10; i++)
                    {
                        win1.setVotedIcon(i, false, false, false);
                        if (!win1.IsPlayerVisible(i))
                        {
                            win1.HidePlayer(i, true);
                        }
                        else
                        {
                            win1.setButtonPress(i, false, false);
                        }
                    }
                    win1.setBackgroundOpacity(0.4);
                }

                groupbox3.Margin = new Thickness(10, 10, 0, 0);

                groupbox1.Visibility = System.Windows.Visibility.Collapsed;
                groupbox2.Visibility = System.Windows.Visibility.Collapsed;
                groupbox3.Visibility = System.Windows.Visibility.Visible;

                // Named players get "?" as their answer and "0" as their points. Unnamed slots get
                // empty labels. Scores are reset here, unlike in state 3.
                for (int i = 0; i < 10; i++)
                {
                    if (playerInfo[i].sName.Length > 0)
                    {
                        iTotalPlayers++;
                    }
                    if (this.FindName("plr_n" + i.ToString()) is Label)
                    {
                        ((Label)this.FindName("plr_n" + i.ToString())).Content = playerInfo[i].sName;
                    }
                    if (this.FindName("plr_a" + i.ToString()) is Label)
                    {
                        if (playerInfo[i].sName.Length == 0)
                        {
                            ((Label)this.FindName("plr_a" + i.ToString())).Content = "";
                        }
                        else
                        {
                            ((Label)this.FindName("plr_a" + i.ToString())).Content = "?";
                        }
                    }
                    if (this.FindName("plr_p" + i.ToString()) is Label)
                    {
                        if (playerInfo[i].sName.Length == 0)
                        {
                            ((Label)this.FindName("plr_p" + i.ToString())).Content = "";
                        }
                        else
                        {
                            ((Label)this.FindName("plr_p" + i.ToString())).Content = "0";
                        }
                    }
                    playerInfo[i].iButtonState = 0;
                    playerInfo[i].iPoints = 0;
                    playerInfo[i].iPosition = 0;
                }

                // The port is used without a null check. Reaching this state needs a connection
                // made through Button_Click.
                port.DiscardInBuffer();
                AdoBoxBytesIndex = AdoBoxBytesToRead = 0;

                initState = 2;
                byte[] bwrt = new byte[2];
                bwrt[0] = 0xB0;
                WriteToBox(bwrt);
                bwrt[0] = 0xC0;
                WriteToBox(bwrt);
                
            }
            else if (state == 3)    // after selecting Question&Answer
            {
                // Next regular round. Points are kept and shown, and only the button states are
                // cleared so each player can answer once.
                iTotalAnswers = 0;

                if (win1 != null)
                {
                    for (int i = 0; i < 10; i++)
                    {
                        if (win1.IsPlayerVisible(i))
                        {
                            win1.setButtonPress(i, false, false);
                        }

                    }
                }

                for (int i = 0; i < 10; i++)
                {
                    if (this.FindName("plr_a" + i.ToString()) is Label)
                    {
                        if (playerInfo[i].sName.Length == 0)
                        {
                            ((Label)this.FindName("plr_a" + i.ToString())).Content = "";
                        }
                        else
                        {
                            ((Label)this.FindName("plr_a" + i.ToString())).Content = "?";
                        }
                    }
                    if (this.FindName("plr_p" + i.ToString()) is Label)
                    {
                        if (playerInfo[i].sName.Length == 0)
                        {
                            ((Label)this.FindName("plr_p" + i.ToString())).Content = "";
                        }
                        else
                        {
                            ((Label)this.FindName("plr_p" + i.ToString())).Content = playerInfo[i].iPoints.ToString();
                        }
                    }
                    playerInfo[i].iButtonState = 0;
                }
                port.DiscardInBuffer();
                AdoBoxBytesIndex = AdoBoxBytesToRead = 0;
                
                initState = 3;
                byte[] bwrt = new byte[2];
                bwrt[0] = 0xB0;
                WriteToBox(bwrt);
                bwrt[0] = 0xC0;
                WriteToBox(bwrt);
            }
            else if (state == 4)    // final round between the players with the most points
            {
                // Tie-break round for the players holding the highest score. Everyone below that
                // score is marked as already done and counted as answered in advance.
                iTotalAnswers = 0;

                byte []bwrt = new byte[2];

                int maxpoints = 0;
                for (int i = 0; i < 10; i++)
                {
                    if (playerInfo[i].iPoints > maxpoints)
                        maxpoints = playerInfo[i].iPoints;
                }
                // Example: named players with 3, 5 and 5 points give maxpoints 5. The player with
                // 3 gets state 3 and iTotalAnswers becomes 1, so the round ends after the other
                // two answer. Unnamed slots below the maximum are not counted.
                for (int i = 0; i < 10; i++)
                { 
                    if (playerInfo[i].iPoints < maxpoints)
                    {
                        playerInfo[i].iButtonState = 3; 
                        playerInfo[i].iPosition = 0;
                        if (playerInfo[i].sName.Length > 0)
                        {
                            iTotalAnswers++;
                        }
                    }
                    else
                    {
                        playerInfo[i].iButtonState = 0;
                        playerInfo[i].iPosition = 5;
                    }
                }
                // On the display, players out of the final round are shown with both buttons lit
                // and a voted icon. The finalists' buttons are cleared.
                if (win1 != null)
                {
                    for (int i = 0; i < 10; i++)
                    {
                        if (win1.IsPlayerVisible(i))
                        {
                            if (playerInfo[i].iPoints < maxpoints)
                            {
                                win1.setButtonPress(i, true, true);
                                win1.setVotedIcon(i, false, true, false);
                            }
                            else
                            {
                                win1.setButtonPress(i, false, false);
                            }
                        }
                    }
                }

                for (int i = 0; i < 10; i++)
                {
                    if (this.FindName("plr_a" + i.ToString()) is Label)
                    {
                        if (playerInfo[i].sName.Length == 0)
                        {
                            ((Label)this.FindName("plr_a" + i.ToString())).Content = "";
                        }
                        else
                        {
                            ((Label)this.FindName("plr_a" + i.ToString())).Content = "?";
                        }
                    }
                    if (this.FindName("plr_p" + i.ToString()) is Label)
                    {
                        if (playerInfo[i].sName.Length == 0)
                        {
                            ((Label)this.FindName("plr_p" + i.ToString())).Content = "";
                        }
                        else
                        {
                            ((Label)this.FindName("plr_p" + i.ToString())).Content = playerInfo[i].iPoints.ToString();
                        }
                    }
                }
                port.DiscardInBuffer();
                AdoBoxBytesIndex = AdoBoxBytesToRead = 0;

                initState = 4;
                bwrt[0] = 0xB0;
                WriteToBox(bwrt);
                bwrt[0] = 0xC0;
                WriteToBox(bwrt);
            }
        }

        /// <summary>
        /// Moves every byte waiting on the port into the ring buffer, then handles at most one
        /// packet per tick. A backlog of several packets therefore drains at one packet every 50
        /// ms.
        /// </summary>
        private void timer_Tick(object sender, EventArgs e)
        {
            if (port.BytesToRead > 0)
            {
                // n is read once, so bytes that arrive during the loop are left for the next tick.
                for (int i = 0, n = port.BytesToRead; i < n; i++)
                {
                    AdoBoxBytes[(AdoBoxBytesIndex + AdoBoxBytesToRead) % 256] = (byte)port.ReadByte();
                    AdoBoxBytesToRead++;
                }
            }
            if (AdoBoxBytesToRead > 0)
            {
                // Cancel Packet  0xA0
                if (AdoBoxBytes[AdoBoxBytesIndex % 256] == 0xA0)
                {
                    AdoBoxBytesIndex = (AdoBoxBytesIndex + 1) % 256;
                    AdoBoxBytesToRead--;
                }
                else if ((AdoBoxBytes[AdoBoxBytesIndex % 256] & 0xF0) == 0xC0)     // Header of ADO-BOX => 0xc0, 0xc1, 0xc2 or 0xc3
                {
                    // With fewer than four bytes the packet stays in the buffer untouched and is
                    // retried on a later tick.
                    if (AdoBoxBytesToRead >= 4)  // 0xc1+3 data-bytes = 4 bytes
                    {
                            // Debug Output
                        string s = "";
                        // Logs the whole packet, for example "0xC1-0x8-0x0-0x0".
                        for (int i = 0; i < 4; i++)
                        {
                            s += string.Format("0x{0:X}", AdoBoxBytes[(AdoBoxBytesIndex + i) % 256]);
                            if (i < 3)
                            {
                                s += "-";
                            }
                        }
                        winD.AddBOX2PC(s);

                        // Copies the three data bytes and consumes the packet before the switch,
                        // so the state handlers only work on pkt.
                        byte[] pkt = new byte[3];
                        pkt[0] = AdoBoxBytes[(AdoBoxBytesIndex + 1) % 256];
                        pkt[1] = AdoBoxBytes[(AdoBoxBytesIndex + 2) % 256];
                        pkt[2] = AdoBoxBytes[(AdoBoxBytesIndex + 3) % 256];
                        AdoBoxBytesToRead -= 4;
                        AdoBoxBytesIndex = (AdoBoxBytesIndex + 4) % 256;

                        switch (initState)
                        {
                            // Each data byte holds four 2-bit fields, and slot i of byte j belongs
                            // to player i + 4*j, which covers players 0 to 11. Example: pkt[1] =
                            // 0x08 gives j = 1, i = 1: 0x08 & (3 << 2) is non-zero and 0x08 & (2
                            // << 2) is set, so player 5 gets iState 2 (yellow).
                            case 1:
                                // 2 bits for every button on Ado box, that pressed
                                // 3 bytes with 4 buttons each
                                for (int j = 0; j < 3; j++)
                                {
                                    for (int i = 0; i < 4; i++)
                                    {
                                        int index = i + (j * 4);
                                        if (index >= MAX_PLAYER)
                                            break;

                                        byte iState = 0;
                                        if ((pkt[j] & (3 << (i * 2))) > 0)
                                        {
                                            // When both bits are set, iState becomes 3. The green
                                            // branch runs second and resets iMale to -1, but the
                                            // colour chosen below tests bit 1 first and shows
                                            // yellow.
                                            if ((pkt[j] & (2 << (i * 2))) > 0)  //MALE boy => Yellow
                                            {
                                                iState |= 2;
                                                playerInfo[index].iMale++;
                                                if (playerInfo[index].iMale >= 10)
                                                    playerInfo[index].iMale = 0;
                                                playerInfo[index].iFemale = -1;
                                            }
                                            if ((pkt[j] & (1 << (i * 2))) > 0)  //Female girl => GREEN
                                            {
                                                iState |= 1;
                                                playerInfo[index].iFemale++;
                                                if (playerInfo[index].iFemale >= 10)
                                                    playerInfo[index].iFemale = 0;
                                                playerInfo[index].iMale = -1;
                                            }

                                        }
                                        else
                                        {
                                            if ((playerInfo[index].iFemale >= 0) ||
                                                 (playerInfo[index].iMale >= 0))
                                            {
                                                playerInfo[index].iFemale = -1;
                                                playerInfo[index].iMale = -1;
                                            }
                                        }
                                        // The controls are only updated when the state changes, so
                                        // a button held across many packets is drawn once.
                                        if (iState != iTempButtonState[index])
                                        {
                                            iTempButtonState[index] = iState;

                                            string sPlayer = string.Format("player{0}", index);
                                            if (this.FindName(sPlayer) != null)
                                            {
                                                if (this.FindName(sPlayer) is TextBox)
                                                {
                                                    ((TextBox)this.FindName(sPlayer)).Background = new SolidColorBrush(
                                                                ((iState & 2) > 0) ? Colors.LightGoldenrodYellow :    //Male
                                                                ((iState & 1) > 0) ? Colors.LightGreen : Colors.White); //Female
                                                }
                                            }

                                            if (win1 != null)
                                            {
                                                // Show Button state
                                                win1.setButtonPress(index, ((iState & 1) > 0), ((iState & 2) > 0));
                                            }

                                            // Runs on any change, including a release. It checks
                                            // the player's second radio button, enables Play, and
                                            // shows the player on the display if hidden, with
                                            // whatever name is stored.
                                            string s2 = string.Format("sex{0}1", index);
                                            if (this.FindName(s2) != null)
                                            {
                                                if (this.FindName(s2) is RadioButton)
                                                {
                                                    ((RadioButton)this.FindName(s2)).IsChecked = true;
                                                    PlayButton.IsEnabled = true;
                                                    if (win1 != null)
                                                    {
                                                        if (!win1.IsPlayerVisible(index))
                                                        {
                                                            win1.ShowPlayer(index);
                                                            win1.setPlayerName(index, playerInfo[index].sName);
                                                        }
                                                    }
                                                }

                                            }
                                        }
                                    }
                                }
                                break;
                            case 2:
                            case 3:
                                // Accepts the first press of each named player. Bit 1 gives state
                                // 2 and otherwise state 1. Later presses by the same player are
                                // ignored because iButtonState is no longer 0.
                                for (int j = 0; j < 3; j++)
                                {
                                    for (int i = 0; i < 4; i++)
                                    {
                                        int index = i + (j * 4);
                                        if (index >= MAX_PLAYER)
                                            break;
                                        if ( ((pkt[j] & (3 << (i * 2))) > 0) &&
                                             (playerInfo[index].iButtonState == 0) &&
                                             (playerInfo[index].sName.Length > 0) )
                                        {
                                            if ((pkt[j] & (2 << (i * 2))) > 0)
                                            {
                                                playerInfo[index].iButtonState = 2;
                                            }
                                            else
                                            {
                                                playerInfo[index].iButtonState = 1;
                                            }
                                            if (win1 != null)
                                            {
                                                win1.setVoted(index, true);
                                                win1.playButtonPress(index);
                                            }
                                            iTotalAnswers++;
                                            // Once every named player has answered, all answers
                                            // are revealed and each matching iRightAnswer gains a
                                            // point. This reveal and scoring loop only runs while
                                            // the display exists.
                                            if (iTotalAnswers >= iTotalPlayers)
                                            {
                                                if (win1 != null)
                                                {
                                                    for (int k = 0; k < 10; k++)
                                                    {
                                                        if ((playerInfo[k].iButtonState > 0) &&
                                                             (playerInfo[k].sName.Length > 0))
                                                        {
                                                            win1.setButtonPress(k,
                                                                    (playerInfo[k].iButtonState == 1),
                                                                    (playerInfo[k].iButtonState == 2));
                                                            if ( playerInfo[k].iButtonState == iRightAnswer)
                                                            {
                                                                playerInfo[k].iPoints++;
                                                            }
                                                        }
                                                    }

                                                }
                                                // Sends 0xC0, then starts a 1 s timer with Tag 0
                                                // that drives timerWin_Tick through the reveal
                                                // steps.
                                                byte[] bwrt = new byte[2];
                                                bwrt[0] = 0xC0;
                                                WriteToBox(bwrt);
                                                System.Windows.Forms.Timer t = new System.Windows.Forms.Timer();
                                                t.Interval = 1000;
                                                t.Tag = 0;
                                                t.Tick += new EventHandler(timerWin_Tick);
                                                t.Start();
                                            }
                                        }
                                    }
                                }
                                break;
                            // Final-round packet. If the low nibble of pkt[2] is not 0xF, it names
                            // one player directly. Otherwise pkt[0] and pkt[1] hold four player
                            // nibbles, high nibble first, in order of pressing, with 0xF marking
                            // an empty slot.
                            case 4:
                                {
                                    int lastPressedButton = 15;
                                    // info in pkt[2]
                                    if ((pkt[2] & 15) != 0x0F )
                                    {
                                        // The directly named player is marked as done without a
                                        // position, so the ranking scan below never picks them.
                                        playerInfo[pkt[2] & 15].iButtonState = 3;
                                        lastPressedButton = (pkt[2] & 15);
                                        iTotalAnswers++;
                                        if (win1 != null)
                                        {
                                            win1.setVotedIcon(pkt[2] & 15, false, false, true);
                                        }
                                    }
                                    else
                                    {
                                        for (int j = 0; j < 2; j++)
                                        {
                                            for (int i = 0; i < 2; i++)
                                            {
                                                // For i = 0 the mask is 0xF0 and the result is
                                                // shifted down; for i = 1 the mask is 0x0F. Example:
                                                // pkt[0] = 0x3F gives index 3 for slot 0 and an
                                                // empty slot 1.
                                                int index = pkt[j] & (0xF0 >> (i * 4));
                                                if (i == 0)
                                                {
                                                    index = index >> 4;
                                                }
                                                // Only players still in state 0 are ranked, so
                                                // non-finalists and players already ranked by an
                                                // earlier packet are skipped.
                                                if ((index != 0x0F) && (playerInfo[index].iButtonState == 0))
                                                {
                                                    int ii = (i + (j * 2));
                                                    // Bit ii of pkt[2]'s high nibble chooses the answer
                                                    // for slot ii. With pkt[2] = 0x1F, slot 0 has bit 0
                                                    // set and its player gets state 2 and position 1.
                                                    if (((pkt[2] >> 4) & 0x0F & (1 << ii)) == 0)
                                                    {
                                                        playerInfo[index].iButtonState = 1;
                                                    }
                                                    else
                                                    {
                                                        playerInfo[index].iButtonState = 2;
                                                    }
                                                    playerInfo[index].iPosition = (1 + (i + (j * 2)));
                                                    lastPressedButton = index;
                                                    iTotalAnswers++;
                                                }
                                            }
                                        }
                                    }
                                    // The round ends when everyone is counted or when the fourth
                                    // slot (the low nibble of pkt[1]) is filled.
                                    if ((iTotalAnswers >= iTotalPlayers) || ((pkt[1] & 15) != 0x0F))
                                    {
                                        bool bRightAns = false;
                                        //Find the first player, who pressed the right answer
                                        for (int j = 0; j < 4; j++)
                                        {
                                            for (int i = 0; i < 10; i++)
                                            {
                                                if (playerInfo[i].iPosition == (j + 1))
                                                {
                                                    if (playerInfo[i].iButtonState == iRightAnswer)
                                                    {
                                                        playerInfo[i].iPoints++;
                                                        bRightAns = true;
                                                    }
                                                    break;
                                                }
                                            }
                                            if (bRightAns)
                                            {
                                                break;
                                            }
                                        }
                                        // noone has the right answer, give the point to the first who answered
                                        if (!bRightAns)
                                        {
                                            if ((pkt[2] & 15) != 0x0F)
                                            {
                                                playerInfo[pkt[2] & 15].iPoints++;
                                            }
                                            else
                                            {
                                                playerInfo[lastPressedButton].iPoints++;

                                            }
                                        }

                                        // Sends the same closing byte and starts the same reveal
                                        // sequence as a regular round.
                                        byte[] bwrt = new byte[2];
                                        bwrt[0] = 0xC0;
                                        WriteToBox(bwrt);
                                        System.Windows.Forms.Timer t = new System.Windows.Forms.Timer();
                                        t.Interval = 1000;
                                        t.Tag = 0;
                                        t.Tick += new EventHandler(timerWin_Tick);
                                        t.Start();


                                    }

                                }
                                break;

                        }

                    }
                }
                else if (AdoBoxBytes[AdoBoxBytesIndex % 256] == 0xA2)   // Check if 0xA2-Message Complete
                {
                    if (AdoBoxBytesToRead >= 2)  // 2 data-bytes
                    {

                        int nPlay;
                        nPlay = AdoBoxBytes[(AdoBoxBytesIndex + 1) % 256]; // packet: header 0xA2, number of players
                        int i = 0;
                        AdoBoxBytesIndex = (AdoBoxBytesIndex + 2) % 256;
                        AdoBoxBytesToRead -= 2;

                        for (i = 0; i < nPlay; i++)
                        {
                            TextBox player = (TextBox)this.FindName("player" + i);
                            player.Visibility = System.Windows.Visibility.Visible;
                            RadioButton sex0 = (RadioButton)this.FindName("sex" + i + "0");
                            sex0.Visibility = System.Windows.Visibility.Visible;
                            RadioButton sex1 = (RadioButton)this.FindName("sex" + i + "1");
                            sex1.Visibility = System.Windows.Visibility.Visible;
                        }
                        // With nPlay at 10 or more this loop is empty and every row stays visible.
                        for (i = nPlay; i < 10; i++)
                        {
                            TextBox player = (TextBox)this.FindName("player" + i);
                            player.Visibility = System.Windows.Visibility.Collapsed;
                            RadioButton sex0 = (RadioButton)this.FindName("sex" + i + "0");
                            sex0.Visibility = System.Windows.Visibility.Collapsed;
                            RadioButton sex1 = (RadioButton)this.FindName("sex" + i + "1");
                            sex1.Visibility = System.Windows.Visibility.Collapsed;
                        }
                    }
                }
                else
                {
                    // Any other byte is dropped one per tick, so the parser can find the next
                    // valid header after noise.
                    AdoBoxBytesIndex = (AdoBoxBytesIndex + 1) % 256;
                    AdoBoxBytesToRead--;
                }
            }
        }

        /// <summary>
        /// Reveal sequence driven by a 1 s timer, with the step stored in Tag. Step 0 shows the
        /// correct side. Step 1 plays coins, or jumps to 4 when the game is over. Step 2 clears the
        /// voted marks and step 3 is a pause. Step 4 shows the other side and clears the question,
        /// step 5 resets the answers and buttons, step 6 is a pause, and step 7 decides what comes
        /// next. A normal round thus takes 8 ticks and a game-over pass 6.
        /// </summary>
        private void timerWin_Tick(object sender, EventArgs e)
        {
            if (sender is System.Windows.Forms.Timer)
            {
                System.Windows.Forms.Timer t = (System.Windows.Forms.Timer)sender;
                int tag = 0;
                // Tag holds a boxed int. It is read back through ToString and TryParse, and a Tag
                // that does not parse stops the timer.
                if (int.TryParse(t.Tag.ToString(), out tag))
                {
                    switch (tag)
                    {
                        case 0:
                            if (win1 != null)
                            {
                                win1.showWinAnswer(iRightAnswerIndex);
                            }
                            t.Tag = 1;

                            break;
                        case 1:
                            t.Tag = 2;
                            if (win1 != null)
                            {
                                // After a tie-break the question counter is above iTotalQuestions,
                                // so coins are skipped and the sequence jumps to step 4.
                                if (iCurrentQuestionNumber <= iTotalQuestions)
                                {
                                 
                                    win1.playCoin();
                                    for (int i = 0; i < 10; i++)
                                    {
                                        if (playerInfo[i].iPoints > 0)
                                        {
                                            if (playerInfo[i].sName.Length > 0)
                                            {
                                                win1.showCoins(i, playerInfo[i].iPoints);
                                            }
                                        }
                                    }
                                }
                                else // End of Game
                                {
                                    t.Tag = 4;
                                }
                            }


                            break;
                        case 2:
                            if (win1 != null)
                            {
                                for (int i = 0; i < 10; i++)
                                {
                                    win1.setVoted(i, false);
                                }
                            }
                            t.Tag = 3;
                            break;
                        case 3:
                            // Both 3 and the following steps advance by one, so every sequence
                            // passes through steps 4 to 7.
                            t.Tag = tag + 1;  // delay
                            break;
                        case 4:
                            if (win1 != null)
                            {
                                win1.showWinAnswer(((iRightAnswerIndex + 1) % 2));
                                win1.ShowQuestion("");
                            }
                            t.Tag = tag + 1;
                            break;
                        case 5:
                            if (win1 != null)
                            {
                                win1.setCapitals("", "");
                                for (int i = 0; i < 10; i++)
                                {
                                    if (win1.IsPlayerVisible(i))
                                    {
                                        win1.setButtonPress(i, false, false);
                                    }
                                }
                            }
                            t.Tag = tag + 1;
                            break;
                        case 6:
                            t.Tag = 7;
                            break;
                        case 7:
                            {
                                // The timer stops itself first, so its next tick cannot start the
                                // next round a second time.
                                t.Stop();
                                t.Dispose();
                                if (iCurrentQuestionNumber < iTotalQuestions)
                                {
                                    NextRound();
                                }
                                else
                                {
                                    // Winners are counted over all 10 slots, including unnamed
                                    // ones. If every score is 0, all 10 slots tie and a final
                                    // round starts.
                                    int maxPoints = 0;
                                    int winnerCount = 0;
                                    int winnerIndex = 0;
                                    for (int i = 0; i < 10; i++)
                                    {
                                        if (playerInfo[i].iPoints > maxPoints)
                                            maxPoints = playerInfo[i].iPoints;
                                    }
                                    winnerCount = 0;
                                    winnerIndex = 0;
                                    for (int i = 0; i < 10; i++)
                                    {
                                        if (playerInfo[i].iPoints == maxPoints)
                                        {
                                            winnerCount++;
                                            winnerIndex = i;
                                        }
                                    }
                                    // Example: scores 4, 6 and 6 give maxPoints 6 and winnerCount
                                    // 2, so FinalRound runs. After a final round step 7 evaluates
                                    // again, and a remaining tie leads to another final round.
                                    if (winnerCount == 1)
                                    {
                                        if (win1 != null)
                                        {
                                            win1.setWinner(winnerIndex);
                                        }
                                        // A single winner is shown, name entry starts again, and
                                        // bNewGame makes the next name keystroke replace the
                                        // winner screen with the title.
                                        NextState(1);
                                        bNewGame = true;
                                    }
                                    else
                                    {
                                        FinalRound();
                                    }
                                }
                                break;
                            }
                    }
                }
                else
                {
                    t.Stop();
                    t.Dispose();
                }
            }
        }

        /// <summary>
        /// Set once a winner has been shown. changeName clears it on the next name edit.
        /// </summary>
        private bool bNewGame;
        /// <summary>
        /// Called on every key release in a name box. It stores the name and shows it on the
        /// display. An empty name resets the player's first radio button, sends 0xD0 plus the slot
        /// number (0xD3 for slot 3) and disables Play.
        /// </summary>
        private void changeName(int playerIndex, string name)
        {
            playerInfo[playerIndex].sName = name;
            if (win1 != null)
            {
                win1.setPlayerName(playerIndex, name);
                if (bNewGame)
                {
                    win1.setCapitals("ADO", "BOX");
                    win1.ShowQuestion("(c) 2014 - Marco Bellini");
                    bNewGame = false;
                }
            }

            if (name.Length < 1)
            {
                if (this.FindName("sex" + playerIndex.ToString() + "0") is RadioButton)
                {
                    ((RadioButton)this.FindName("sex" + playerIndex.ToString() + "0")).IsChecked = true;
                }

                byte[] bwrt = new byte[2];
                bwrt[0] = (byte)(0xD0 + (playerIndex & 0x0F));
                WriteToBox(bwrt);
                PlayButton.IsEnabled = false;
            }
        }
        /// <summary>
        /// The name-box key handlers each forward their box's full text to changeName with that
        /// box's slot number.
        /// </summary>
        private void player0_KeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {
            changeName(0, player0.Text);
            if (player0.Text == "debug")
            {
                winD.Visibility = System.Windows.Visibility.Visible;
            }
        }
        private void player1_KeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {
            changeName(1, player1.Text);
        }

        private void player2_KeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {
            changeName(2, player2.Text);
        }

        private void player3_KeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {
            changeName(3, player3.Text);
        }

        private void player4_KeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {
            changeName(4, player4.Text);
        }

        private void player5_KeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {
            changeName(5, player5.Text);
        }

        private void player6_KeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {
            changeName(6, player6.Text);
        }

        private void player7_KeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {
            changeName(7, player7.Text);
        }

        private void player8_KeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {
            changeName(8, player8.Text);
        }

        private void player9_KeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {
            changeName(9, player9.Text);
        }

        /// <summary>
        /// Clears the stored names of all 16 slots and the text of any name box that exists. For
        /// each of those it calls ShowPlayer and then HidePlayer(i, false) on the display.
        /// </summary>
        private void Button_Click_1(object sender, RoutedEventArgs e)
        {
            for (byte i=0;i<MAX_PLAYER;i++)
            {

                playerInfo[i].sName = "";

                if (this.FindName("player"+i.ToString()) is TextBox)
                {
                    ((TextBox)this.FindName("player"+i.ToString())).Text = "";
                    if (win1 != null)
                    {
                        win1.ShowPlayer(i);
                        win1.HidePlayer(i, false);
                    }
                }

            }
        
        }

        /// <summary>
        /// Starts a game: NextState(2) resets scores and the box, then the first question is picked
        /// and the counter moves on. A 4 s one-shot timer then runs timer_Tick2 to show the
        /// question.
        /// </summary>
        private void Button_Play_Click(object sender, RoutedEventArgs e)
        {
            NextState(2);

            if (win1 != null)
            {
                if (bIsCapitalGame)
                {
                    String[] countryData;

                    countryData = Country.getRandomCountry();
                    Random r = new Random();
                    Question = countryData[0];
                    // Example: an odd r.Next() gives index 1 and iRightAnswer 1, and
                    // countryData[1] is shown on the right; an even value shows it on the left
                    // with iRightAnswer 2.
                    iRightAnswerIndex = (r.Next()) % 2;
                    if (iRightAnswerIndex == 0)  //left
                    {
                        iRightAnswer = 2;
                        win1.setCapitals(countryData[1], countryData[2]);
                    }
                    else  // right
                    {
                        iRightAnswer = 1;
                        win1.setCapitals(countryData[2], countryData[1]);
                    }
                    win1.setCorrectAnswer("", "");

                }
                else
                {
                    String[] questionData;
                    if (bIsFrench)
                    {
                        questionData = Questions.getRandomQuestion();
                    }
                    else
                    {
                        questionData = Fragen.getRandomQuestion();

                    }
                    Question = questionData[0] + "\n\n" + questionData[1];
                    // Field 3 goes on the left and field 2 on the right. The left side counts as
                    // correct when field 3 equals field 4, otherwise the right side does.
                    win1.setCapitals(questionData[3], questionData[2]);
                    if ( (questionData[3]) == (questionData[4]) )
                    {
                        iRightAnswerIndex = 0;
                        iRightAnswer = 2;
                    }
                    else
                    {
                        iRightAnswerIndex = 1;
                        iRightAnswer = 1;
                    }
                    win1.setCorrectAnswer(questionData[4], questionData[5]);
                }
            }
            // Counts the question even when no display exists. The header shows, for example, "1 /
            // 10".
            iCurrentQuestionNumber++;
            groupbox3.Header = iCurrentQuestionNumber.ToString() + " / " + iTotalQuestions.ToString();

            System.Windows.Forms.Timer t = new System.Windows.Forms.Timer();
            t.Interval = 4000;
            t.Tick += new EventHandler(timer_Tick2);
            t.Start();
        }
        
        /// <summary>
        /// Same question setup as Button_Play_Click, but NextState(3) keeps the scores.
        /// timerWin_Tick calls it while fewer than iTotalQuestions questions have been asked.
        /// </summary>
        private void NextRound()
        {
            NextState(3);

            if (win1 != null)
            {
                if (bIsCapitalGame)
                {
                    string[] countryData;
                    countryData = Country.getRandomCountry();
                    Random r = new Random();
                    Question = countryData[0];

                    iRightAnswerIndex = (r.Next()) % 2;
                    if (iRightAnswerIndex == 0)  //left
                    {
                        iRightAnswer = 2;
                        win1.setCapitals(countryData[1], countryData[2]);
                    }
                    else  // right
                    {
                        iRightAnswer = 1;
                        win1.setCapitals(countryData[2], countryData[1]);
                    }
                }
                else
                {
                    string[] questionData;
                    if (bIsFrench)
                    {
                        questionData = Questions.getRandomQuestion();
                    }
                    else
                    {
                        questionData = Fragen.getRandomQuestion();

                    }

                    Question = questionData[0] + "\n\n" + questionData[1];
                    win1.setCapitals(questionData[3], questionData[2]);
                    if ((questionData[3]) == (questionData[4]))
                    {
                        iRightAnswerIndex = 0;
                        iRightAnswer = 2;
                    }
                    else
                    {
                        iRightAnswerIndex = 1;
                        iRightAnswer = 1;
                    }
                    win1.setCorrectAnswer(questionData[4], questionData[5]);

                }

            }
            iCurrentQuestionNumber++;
            groupbox3.Header = iCurrentQuestionNumber.ToString() + " / " + iTotalQuestions.ToString();
            System.Windows.Forms.Timer t = new System.Windows.Forms.Timer();
            t.Interval = 4000;
            t.Tick += new EventHandler(timer_Tick2);
            t.Start();
        }
        
        /// <summary>
        /// One-shot handler that stops and disposes its own timer, then shows the question. Input
        /// is discarded right before 0xC2 and 0xB0 are sent, so presses made during the 4 s delay
        /// do not count. This only happens while the display exists.
        /// </summary>
        private void timer_Tick2(object sender, EventArgs e)
        {
            ((System.Windows.Forms.Timer)sender).Stop();
            ((System.Windows.Forms.Timer)sender).Dispose();
            if (win1 != null)
            {
                if (bIsCapitalGame)
                {
                    win1.ShowQuestion("What is the\ncapital of\n" + Question + "?");
                }
                else
                {
                    win1.ShowQuestion(Question);
                }

                port.DiscardInBuffer();
                AdoBoxBytesIndex = AdoBoxBytesToRead = 0;

                byte[] bwrt = new byte[2];
                bwrt[0] = 0xc2;
                WriteToBox(bwrt);

                bwrt[0] = 0xB0;  // Change state to =>"wait for poll"
                WriteToBox(bwrt);


            }
        }
        /// <summary>
        /// Tie-break round: NextState(4) marks who takes part, then a question is picked and the
        /// counter moves on. The question is shown by a 7 s timer, but the box bytes are sent
        /// immediately.
        /// </summary>
        private void FinalRound()
        {
            NextState(4);
            if (win1 != null)
            {
                if (bIsCapitalGame)
                {
                    string[] countryData;

                    countryData = Country.getRandomCountry();
                    Random r = new Random();
                    Question = countryData[0];
                    iRightAnswerIndex = (r.Next()) % 2;
                    if (iRightAnswerIndex == 0)  //left
                    {
                        iRightAnswer = 2;
                        win1.setCapitals(countryData[1], countryData[2]);
                    }
                    else  // right
                    {
                        iRightAnswer = 1;
                        win1.setCapitals(countryData[2], countryData[1]);
                    }
                }
                else
                {
                    string[] questionData;
                    if (bIsFrench)
                    {
                        questionData = Questions.getRandomQuestion();
                    }
                    else
                    {
                        questionData = Fragen.getRandomQuestion();

                    }

                    Question = questionData[0] + "\n\n" + questionData[1];
                    win1.setCapitals(questionData[3], questionData[2]);
                    if ((questionData[3]) == (questionData[4]))
                    {
                        iRightAnswerIndex = 0;
                        iRightAnswer = 2;
                    }
                    else
                    {
                        iRightAnswerIndex = 1;
                        iRightAnswer = 1;
                    }
                    win1.setCorrectAnswer(questionData[4], questionData[5]);
                }

            }



            iCurrentQuestionNumber++;
            groupbox3.Header = iCurrentQuestionNumber.ToString() + " / " + iTotalQuestions.ToString();


            System.Windows.Forms.Timer t = new System.Windows.Forms.Timer();
            t.Interval = 7000;
            t.Tick += new EventHandler(timer_Tick3);
            t.Start();


            byte[] bwrt = new byte[2];
            bwrt[0] = 0xc3;
            WriteToBox(bwrt);

            bwrt[0] = 0xB0;  // Change state to =>"wait for poll"
            WriteToBox(bwrt);

            // Sends 0xE0 ORed with the slot for every player not in state 0, which after
            // NextState(4) means those below the top score. Slot 2 gives 0xE2.
            for (byte i = 0; i < 10; i++)
            { 
                if (playerInfo[i].iButtonState != 0)
                {
                    bwrt[0] = (byte)(0xE0 | i);
                    WriteToBox(bwrt);
                }
            }
        }
        /// <summary>
        /// One-shot handler that shows the final question, discards any input from the 7 s wait and
        /// sends 0xB3. Like timer_Tick2, it only acts while the display exists.
        /// </summary>
        private void timer_Tick3(object sender, EventArgs e)
        {
            ((System.Windows.Forms.Timer)sender).Stop();
            ((System.Windows.Forms.Timer)sender).Dispose();
            if (win1 != null)
            {
                if (bIsCapitalGame)
                {
                    win1.ShowQuestion("What is the\ncapital of\n" + Question + "?");
                }
                else
                {
                    win1.ShowQuestion(Question);
                }
                port.DiscardInBuffer();
                AdoBoxBytesIndex = AdoBoxBytesToRead = 0;

                byte[] bwrt = new byte[2];
                bwrt[0] = 0xb3;
                WriteToBox(bwrt);
            }

        }
        private void RadioButton_Checked(object sender, RoutedEventArgs e)
        {
            if (sender is RadioButton)
            {
                RadioButton rb = (RadioButton)sender;

                // Takes the text before the first space, so "5 questions" gives 5. If that text is
                // not a number, TryParse leaves iTotalQuestions at 0.
                int.TryParse( rb.Content.ToString().Substring(0, rb.Content.ToString().IndexOf(" ")), out iTotalQuestions);
            }
        }

        private void RadioButton2_Checked(object sender, RoutedEventArgs e)
        {

            if (sender is RadioButton)
            {
                RadioButton rb = (RadioButton)sender;
                // The two flags come from the option text alone: "Capital" selects the capital
                // game and "FR" the French question set. Each is set on its own.
                if (rb.Content.ToString().Contains("Capital"))
                {
                    bIsCapitalGame = true;
                }
                else
                {
                    bIsCapitalGame = false;
                }
                if (rb.Content.ToString().Contains("FR"))
                {
                    bIsFrench = true;
                }
                else
                {
                    bIsFrench = false;
                }
                

            }

        }

        /// <summary>
        /// Chooses Questions when true and Fragen when false for non-capital questions. The default
        /// is true.
        /// </summary>
        private bool bIsFrench = true;

        /// <summary>
        /// Key test while the port list has focus: A plays player 0's button sound and S plays the
        /// coin sound on the display.
        /// </summary>
        private void comlist_KeyUp(object sender, KeyEventArgs e)
        {
            if (win1 != null)
            {
                if (e.Key == Key.A)
                {
                    win1.playButtonPress(0);
                }
                else if (e.Key == Key.S)
                {
                    win1.playCoin();

                }

            }

        }

        private void Option_Click(object sender, RoutedEventArgs e)
        {
            // Opens the options dialog modally and hands it the display window, which may still be
            // null.
            Options optWin = new Options();
            optWin.setWin1(win1);
            optWin.ShowDialog();
        }

    }
}
