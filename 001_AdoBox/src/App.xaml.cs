using System.Windows;

namespace AdoBox
{
    /// <summary>
    /// Opens MainWindow (StartupUri in App.xaml).
    /// </summary>
    public partial class App : Application
    {
    }
}
