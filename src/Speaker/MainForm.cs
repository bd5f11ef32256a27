/*
 * Sets up a borderless main window that skins itself from images embedded in the assembly, speaks
 * the text box contents through Core.Speaker, and lives in the notification area. The constructor
 * builds the controls, loads the skin, registers a hot key against the window handle and gives the
 * tray icon to Notifier before showing a tip. Minimizing hides the window. A left click on the
 * tray icon brings it back through Show, and the exit menu closes the form and ends the message
 * loop.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Reflection;
using Speaker.Core;

namespace Speaker
{
    public partial class MainForm : Form
    {
        public MainForm()
        {
            InitializeComponent();
            InitFormStyle();

            StartPosition = FormStartPosition.CenterScreen;
            // Reading Handle creates the native window here, using the CreateParams override
            // below, so the hot key is registered against the real window.
            HotKeyManager.RegistSelectedSectionHotKey(Handle);

            // Notifier needs the tray icon before ShowMessage is called.
            Notifier.NotifyIcon = notifyIcon;
            Notifier.ShowMessage("友情提示","选中文字，按下Ctrl+Q可直接发音～");
        }

        #region INIT_FORM_UI
        /// <summary>
        /// InitStyle
        /// </summary>
        private void InitFormStyle()
        {
            //border
            Image img =  GetResourceImg("Speaker.Resource.Images.border.jpg");
            Bitmap bitmap = new Bitmap(img);
            // Magenta pixels become transparent, and this one bitmap is shared by all four border
            // boxes.
            bitmap.MakeTransparent(Color.FromArgb(255, 0, 255));
            pb_borderLeft.BackgroundImage = bitmap;
            pb_borderRight.BackgroundImage = bitmap;
            pb_borderTop.BackgroundImage = bitmap;
            pb_borderBottom.BackgroundImage = bitmap;

            //main
            var mainImg = GetResourceImg("Speaker.Resource.Images.main.jpg");
            pl_main.BackgroundImage = new Bitmap(mainImg);

            Image logoImg = GetResourceImg("Speaker.Resource.Images.logo.jpg");
            btn_setting.NormalImage = new Bitmap(logoImg);
            btn_setting.Reset();

            Image buttonImgNormal = GetResourceImg("Speaker.Resource.Images.button.png");
            Image buttonImgMove = GetResourceImg("Speaker.Resource.Images.buttonMove.png");
            Image buttonImgDown = GetResourceImg("Speaker.Resource.Images.buttonDown.png");
            btn_speak.NormalImage = buttonImgNormal;
            btn_speak.MoveImage = buttonImgMove;
            btn_speak.DownImage = buttonImgDown;
            btn_speak.Reset();

        }

        #region MAKE_FORM_NO_BORDER
        protected override CreateParams CreateParams
        {
            get
            {
                CreateParams paras = base.CreateParams;
                // Adds the WS_MINIMIZEBOX style bit (0x20000) so the borderless window can still
                // be minimized, which MainForm_Resize then turns into hiding.
                paras.Style = paras.Style | 0x20000;
                return paras;
            }
        }
        #endregion

        #region UTIL_DRAW_IMAGE
        /// <summary>
        /// Read the image from resource
        /// </summary>
        /// <param name="name"></param>
        /// <returns></returns>
        private Image GetResourceImg(string name)
        {
            // name is the full dotted manifest resource name, as in
            // Speaker.Resource.Images.main.jpg.
            return Image.FromStream(Assembly.GetExecutingAssembly().GetManifestResourceStream(name));
        }
        #endregion

        #endregion

        #region EVENT_HANDLERS

        private void MainForm_Resize(object sender, EventArgs e)
        {
            if (WindowState == FormWindowState.Minimized)
            {
                Visible = false;
            }
        }

        /// <summary>
        /// To Let Form Draggable
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void pl_main_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                // Capture is released before 0x0112 (WM_SYSCOMMAND) is sent, so the system can
                // take over the mouse and move the window while the left button is held.
                Win32.ReleaseCapture();
                Win32.SendMessage(Handle, 0x0112, 0xF009, 0);
            }
        }

        private void btn_speak_Click(object sender, EventArgs e)
        {
            Core.Speaker.Speak(txt_speakText.Text);
        }

        private void Show()
        {
            Visible = true;
            WindowState = FormWindowState.Normal;
            Win32.SetForegroundWindow(Handle);
        }

        private void notifyIcon_MouseClick(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left) Show();
        }

        /// <summary>
        ///  exit menu item
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void menu_exit_Click(object sender, EventArgs e)
        {
            Close();
            Application.Exit();
        }

        #endregion
    }
}
