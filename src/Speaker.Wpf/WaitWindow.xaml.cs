using System.Windows;
using System.Windows.Controls;

namespace Speaker
{
    /// <summary>
    /// appears while a WAV file is being internally generated.  
    /// </summary>
    public partial class WaitWindow : Window
    {
        /// <summary>
        /// Shown by MainWindow.Speak before a WAV file is written, and closed when speaking
        /// completes.
        /// </summary>
        public WaitWindow()
        {
            InitializeComponent();
        }
    }
}
