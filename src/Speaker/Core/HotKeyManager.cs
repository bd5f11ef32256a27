using System;
using System.Windows.Forms;

namespace Speaker.Core
{
    /// <summary>
    /// Global hot keys: Ctrl+Q speaks the text selected in the active window.
    /// </summary>
    public static class HotKeyManager
    {
        private const int WM_HOTKEY = 0x0312;
        private const uint MOD_CONTROL = 0x0002;
        private const int SelectedSectionHotKeyId = 1;

        public static void RegistSelectedSectionHotKey(IntPtr handle)
        {
            Win32.RegisterHotKey(handle, SelectedSectionHotKeyId, MOD_CONTROL, (uint)Keys.Q);
            Application.AddMessageFilter(new HotKeyFilter(handle));
        }

        /// <summary>
        /// Catches the hot-key message posted to the window the hot key was registered for.
        /// </summary>
        private class HotKeyFilter : IMessageFilter
        {
            private readonly IntPtr handle;

            public HotKeyFilter(IntPtr handle)
            {
                this.handle = handle;
            }

            public bool PreFilterMessage(ref Message m)
            {
                if (m.Msg != WM_HOTKEY || m.HWnd != handle || (int)m.WParam != SelectedSectionHotKeyId) return false;
                // Copies the selection of the active window, then speaks what was copied.
                SendKeys.SendWait("^c");
                Speaker.Speak(Clipboard.GetText());
                return true;
            }
        }
    }
}
