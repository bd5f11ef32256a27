/*
 * Declares four user32 functions through P/Invoke. Each maps directly to the native function of
 * the same name.
 */
using System;
using System.Runtime.InteropServices;

namespace Speaker.Core
{
    /// <summary>
    /// The user32 functions the program calls.
    /// </summary>
    public static class Win32
    {
        [DllImport("user32.dll")]
        public static extern bool ReleaseCapture();

        [DllImport("user32.dll")]
        public static extern IntPtr SendMessage(IntPtr hWnd, int msg, int wParam, int lParam);

        [DllImport("user32.dll")]
        public static extern bool SetForegroundWindow(IntPtr hWnd);

        /// <summary>
        /// HotKeyManager calls this with Ctrl+Q, after which the system posts WM_HOTKEY to hWnd.
        /// </summary>
        [DllImport("user32.dll")]
        public static extern bool RegisterHotKey(IntPtr hWnd, int id, uint fsModifiers, uint vk);
    }
}
