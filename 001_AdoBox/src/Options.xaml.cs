using System.Windows;

namespace AdoBox
{
    /// <summary>
    /// Edits the saved settings (Properties.Settings) and saves them on OK.
    /// </summary>
    public partial class Options : Window
    {
        private Window1 win1;

        public Options()
        {
            InitializeComponent();
            avr.IsChecked = Properties.Settings.Default.avr;
        }

        /// <summary>
        /// Keeps the TV window, which is null while it has not been opened.
        /// </summary>
        public void setWin1(Window1 win1)
        {
            this.win1 = win1;
        }

        private void OK_Click(object sender, RoutedEventArgs e)
        {
            Properties.Settings.Default.avr = avr.IsChecked == true;
            Properties.Settings.Default.Save();
            DialogResult = true;
        }
    }
}
