/*
 * Keeps a two-column log in a list: each call appends one row with text in only one column, then
 * selects that newest row and scrolls to it.
 */
using System;
using System.Windows;

namespace AdoBox
{
    /// <summary>
    /// DebugWindows.xaml の相互作用ロジック
    /// </summary>
    public partial class DebugWindows : Window
    {
        public DebugWindows()
        {
            InitializeComponent();
        }

        /// <summary>
        /// One log row; the column not being written holds an empty string.
        /// </summary>
        public class MyItem
        {
            public String pc2box { get; set; }
            public String box2pc { get; set; }
        }
        public void AddPC2BOX(String s)
        {
            eventsLog.Items.Add(new MyItem() { pc2box = s, box2pc = ""});
            // Selecting the last index first lets the scroll target the newest row.
            eventsLog.SelectedIndex = eventsLog.Items.Count - 1;
            eventsLog.ScrollIntoView(eventsLog.SelectedItem);
        }

        public void AddBOX2PC(String s)
        {
            eventsLog.Items.Add(new MyItem() { pc2box = "", box2pc = s});
            eventsLog.SelectedIndex = eventsLog.Items.Count - 1;
            eventsLog.ScrollIntoView(eventsLog.SelectedItem);
        }
    }
}
