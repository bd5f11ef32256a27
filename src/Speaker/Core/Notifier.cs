using System.Windows.Forms;

namespace Speaker.Core
{
    /// <summary>
    /// Shows messages as balloon tips on the program's tray icon.
    /// </summary>
    public static class Notifier
    {
        public static NotifyIcon NotifyIcon { get; set; }

        public static void ShowMessage(string title, string text)
        {
            NotifyIcon.ShowBalloonTip(3000, title, text, ToolTipIcon.Info);
        }
    }
}
