/*
 * Enables visual styles and GDI text rendering, then runs MainForm's message loop until the form
 * closes or Application.Exit is called.
 */
using System;
using System.Windows.Forms;

namespace Speaker
{
    static class Program
    {
        /// <summary>
        /// 应用程序的主入口点。
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new MainForm());
        }
    }
}
