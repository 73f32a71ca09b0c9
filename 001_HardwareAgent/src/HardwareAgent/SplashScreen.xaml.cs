using System.Windows;

namespace HardwareAgent
{
    /// <summary>
    /// Shown while the agent starts.
    /// </summary>
    public partial class SplashScreen : Window
    {
        public SplashScreen()
        {
            InitializeComponent();
        }
    }
}
