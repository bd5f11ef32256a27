namespace Speaker
{
    partial class MainForm
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MainForm));
            this.pb_borderTop = new System.Windows.Forms.PictureBox();
            this.pb_borderBottom = new System.Windows.Forms.PictureBox();
            this.pb_borderLeft = new System.Windows.Forms.PictureBox();
            this.pb_borderRight = new System.Windows.Forms.PictureBox();
            this.pl_main = new System.Windows.Forms.Panel();
            this.btn_setting = new Speaker.Core.Controls.ImageButton();
            this.btn_speak = new Speaker.Core.Controls.ImageButton();
            this.txt_speakText = new Speaker.Core.Controls.LightTextBox();
            this.notifyIcon = new System.Windows.Forms.NotifyIcon(this.components);
            this.notifyIconContextMenu = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.menu_exit = new System.Windows.Forms.ToolStripMenuItem();
            this.menu_Setting = new System.Windows.Forms.ToolStripMenuItem();
            this.menu_read = new System.Windows.Forms.ToolStripMenuItem();
            ((System.ComponentModel.ISupportInitialize)(this.pb_borderTop)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pb_borderBottom)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pb_borderLeft)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pb_borderRight)).BeginInit();
            this.pl_main.SuspendLayout();
            this.notifyIconContextMenu.SuspendLayout();
            this.SuspendLayout();
            // 
            // pb_borderTop
            // 
            this.pb_borderTop.Location = new System.Drawing.Point(0, 0);
            this.pb_borderTop.Name = "pb_borderTop";
            this.pb_borderTop.Size = new System.Drawing.Size(500, 3);
            this.pb_borderTop.TabIndex = 0;
            this.pb_borderTop.TabStop = false;
            // 
            // pb_borderBottom
            // 
            this.pb_borderBottom.Location = new System.Drawing.Point(0, 97);
            this.pb_borderBottom.Name = "pb_borderBottom";
            this.pb_borderBottom.Size = new System.Drawing.Size(500, 3);
            this.pb_borderBottom.TabIndex = 1;
            this.pb_borderBottom.TabStop = false;
            // 
            // pb_borderLeft
            // 
            this.pb_borderLeft.Location = new System.Drawing.Point(0, 4);
            this.pb_borderLeft.Name = "pb_borderLeft";
            this.pb_borderLeft.Size = new System.Drawing.Size(3, 94);
            this.pb_borderLeft.TabIndex = 2;
            this.pb_borderLeft.TabStop = false;
            // 
            // pb_borderRight
            // 
            this.pb_borderRight.Location = new System.Drawing.Point(497, 3);
            this.pb_borderRight.Name = "pb_borderRight";
            this.pb_borderRight.Size = new System.Drawing.Size(3, 94);
            this.pb_borderRight.TabIndex = 3;
            this.pb_borderRight.TabStop = false;
            // 
            // pl_main
            // 
            this.pl_main.Controls.Add(this.btn_setting);
            this.pl_main.Controls.Add(this.btn_speak);
            this.pl_main.Controls.Add(this.txt_speakText);
            this.pl_main.Location = new System.Drawing.Point(3, 3);
            this.pl_main.Name = "pl_main";
            this.pl_main.Size = new System.Drawing.Size(494, 94);
            this.pl_main.TabIndex = 4;
            this.pl_main.MouseDown += new System.Windows.Forms.MouseEventHandler(this.pl_main_MouseDown);
            // 
            // btn_setting
            // 
            this.btn_setting.BackColor = System.Drawing.Color.Transparent;
            this.btn_setting.DownImage = null;
            this.btn_setting.Location = new System.Drawing.Point(4, 4);
            this.btn_setting.MoveImage = null;
            this.btn_setting.Name = "btn_setting";
            this.btn_setting.NormalImage = null;
            this.btn_setting.Size = new System.Drawing.Size(85, 87);
            this.btn_setting.TabIndex = 3;
            // 
            // btn_speak
            // 
            this.btn_speak.BackColor = System.Drawing.Color.Transparent;
            this.btn_speak.DownImage = null;
            this.btn_speak.Location = new System.Drawing.Point(420, 16);
            this.btn_speak.MoveImage = null;
            this.btn_speak.Name = "btn_speak";
            this.btn_speak.NormalImage = null;
            this.btn_speak.Size = new System.Drawing.Size(72, 67);
            this.btn_speak.TabIndex = 2;
            this.btn_speak.Click += new System.EventHandler(this.btn_speak_Click);
            // 
            // txt_speakText
            // 
            this.txt_speakText.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None;
            this.txt_speakText.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None;
            this.txt_speakText.BackColor = System.Drawing.Color.Transparent;
            this.txt_speakText.BorderColor = System.Drawing.Color.FromArgb(166, 208, 226);
            this.txt_speakText.Location = new System.Drawing.Point(95, 4);
            this.txt_speakText.Multiline = true;
            this.txt_speakText.Name = "txt_speakText";
            this.txt_speakText.Radius = 4;
            this.txt_speakText.ShadowColor = System.Drawing.Color.White;
            this.txt_speakText.Size = new System.Drawing.Size(319, 87);
            this.txt_speakText.TabIndex = 1;
            this.txt_speakText.UseSystemPasswordChar = false;
            // 
            // notifyIcon
            // 
            this.notifyIcon.ContextMenuStrip = this.notifyIconContextMenu;
            this.notifyIcon.Icon = ((System.Drawing.Icon)(resources.GetObject("notifyIcon.Icon")));
            this.notifyIcon.Text = "Speaker";
            this.notifyIcon.Visible = true;
            this.notifyIcon.MouseClick += new System.Windows.Forms.MouseEventHandler(this.notifyIcon_MouseClick);
            // 
            // notifyIconContextMenu
            // 
            this.notifyIconContextMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menu_read,
            this.menu_Setting,
            this.menu_exit});
            this.notifyIconContextMenu.Name = "notifyIconContextMenu";
            this.notifyIconContextMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional;
            this.notifyIconContextMenu.Size = new System.Drawing.Size(107, 70);
            // 
            // menu_exit
            // 
            this.menu_exit.Name = "menu_exit";
            this.menu_exit.Size = new System.Drawing.Size(106, 22);
            this.menu_exit.Text = "退出";
            this.menu_exit.Click += new System.EventHandler(this.menu_exit_Click);
            // 
            // menu_Setting
            // 
            this.menu_Setting.Name = "menu_Setting";
            this.menu_Setting.Size = new System.Drawing.Size(106, 22);
            this.menu_Setting.Text = "设置";
            // 
            // menu_read
            // 
            this.menu_read.Name = "menu_read";
            this.menu_read.Size = new System.Drawing.Size(106, 22);
            this.menu_read.Text = "Read";
            // 
            // MainForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(500, 100);
            this.Controls.Add(this.pl_main);
            this.Controls.Add(this.pb_borderRight);
            this.Controls.Add(this.pb_borderLeft);
            this.Controls.Add(this.pb_borderBottom);
            this.Controls.Add(this.pb_borderTop);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "MainForm";
            this.Text = "Speaker";
            this.Resize += new System.EventHandler(this.MainForm_Resize);
            ((System.ComponentModel.ISupportInitialize)(this.pb_borderTop)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pb_borderBottom)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pb_borderLeft)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pb_borderRight)).EndInit();
            this.pl_main.ResumeLayout(false);
            this.notifyIconContextMenu.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        private System.Windows.Forms.PictureBox pb_borderTop;
        private System.Windows.Forms.PictureBox pb_borderBottom;
        private System.Windows.Forms.PictureBox pb_borderLeft;
        private System.Windows.Forms.PictureBox pb_borderRight;
        private System.Windows.Forms.Panel pl_main;
        private Core.Controls.LightTextBox txt_speakText;
        private Core.Controls.ImageButton btn_speak;
        private Core.Controls.ImageButton btn_setting;
        private System.Windows.Forms.NotifyIcon notifyIcon;
        private System.Windows.Forms.ContextMenuStrip notifyIconContextMenu;
        private System.Windows.Forms.ToolStripMenuItem menu_exit;
        private System.Windows.Forms.ToolStripMenuItem menu_read;
        private System.Windows.Forms.ToolStripMenuItem menu_Setting;


    }
}
