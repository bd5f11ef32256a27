/*
 * Tests the form end to end by putting a shell script named espeak-ng in a fresh temp folder and
 * placing that folder first on PATH. Speech then lands in a file the tests can read. xUnit builds
 * a new instance for each test, so each test gets its own folder, and Dispose restores PATH and
 * deletes the folder. Private form fields and protected Control handlers are reached through
 * reflection.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Speaker.Core.Controls;
using Xunit;

namespace Speaker.Tests
{
    /// <summary>
    /// Drives MainForm as Program creates it. Speech is seen through a recording espeak-ng put
    /// first on PATH, which appends each text it is given to a file.
    /// </summary>
    public class MainFormTests : IDisposable
    {
        private readonly string folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        private readonly string spoken;
        /// <summary>
        /// The original PATH is kept so Dispose can put it back; otherwise later tests would still
        /// launch the script.
        /// </summary>
        private readonly string path = Environment.GetEnvironmentVariable("PATH");

        public MainFormTests()
        {
            Directory.CreateDirectory(folder);
            spoken = Path.Combine(folder, "spoken.txt");
            string script = Path.Combine(folder, "espeak-ng");
            // The script appends its standard input and then a newline, so speaking "hello
            // speaker" leaves "hello speaker\n" in the file, which is what the asserts expect.
            File.WriteAllText(script, "#!/bin/sh\ncat >> \"" + spoken + "\"\necho >> \"" + spoken + "\"\n");
            // Without the execute bit the script cannot be started directly as a process.
            Process.Start("chmod", "+x " + script).WaitForExit();
            Environment.SetEnvironmentVariable("PATH", folder + Path.PathSeparator + path);
        }

        public void Dispose()
        {
            Environment.SetEnvironmentVariable("PATH", path);
            Directory.Delete(folder, true);
        }

        private static T Field<T>(object owner, string name)
        {
            // If the name does not match a private instance field, GetField returns null and this
            // throws NullReferenceException.
            return (T)owner.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(owner);
        }

        private static void Raise(Control control, string handler, EventArgs e)
        {
            // Handlers are looked up on Control, where OnClick and the mouse handlers are
            // declared. Invoke still dispatches virtually, so ImageButton's overrides run.
            typeof(Control).GetMethod(handler, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(control, new object[] { e });
        }

        private string WaitForSpeech()
        {
            // Speech runs on a queued task, so the file appears later: this polls up to 100 times
            // at 100 ms, about ten seconds. The extra 200 ms lets the script finish writing the
            // newline. If the file never appears, ReadAllText throws.
            for (int i = 0; i < 100 && !File.Exists(spoken); i++) Thread.Sleep(100);
            Thread.Sleep(200);
            return File.ReadAllText(spoken);
        }

        [Fact]
        public void FormStartsWithItsImagesAndIcons()
        {
            using (var form = new MainForm())
            {
                form.Show();
                Assert.NotNull(form.Icon);
                Assert.NotNull(Field<NotifyIcon>(form, "notifyIcon").Icon);
                Assert.NotNull(Field<Panel>(form, "pl_main").BackgroundImage);
                Assert.NotNull(Field<PictureBox>(form, "pb_borderTop").BackgroundImage);
                Assert.NotNull(Field<ImageButton>(form, "btn_setting").Image);
                Assert.NotNull(Field<ImageButton>(form, "btn_speak").Image);
            }
        }

        [Fact]
        public void TypedTextIsSpokenOnSpeakClick()
        {
            using (var form = new MainForm())
            {
                form.Show();
                // Controls[0] is the inner TextBox, the only control LightTextBox adds.
                Field<LightTextBox>(form, "txt_speakText").Controls[0].Text = "hello speaker";
                Raise(Field<ImageButton>(form, "btn_speak"), "OnClick", EventArgs.Empty);
                Assert.Equal("hello speaker\n", WaitForSpeech());
            }
        }

        [Fact]
        public void HotKeySpeaksCopiedText()
        {
            using (var form = new MainForm())
            {
                Clipboard.SetText("copied words");
                // Builds the WM_HOTKEY message (0x0312) with id 1 for this form's handle.
                // FilterMessage returns true only if a registered filter claims it.
                Message hotKey = Message.Create(form.Handle, 0x0312, (IntPtr)1, IntPtr.Zero);
                Assert.True(Application.FilterMessage(ref hotKey));
                Assert.Equal("copied words\n", WaitForSpeech());
            }
        }

        [Fact]
        public void ImageButtonShowsTheImageOfItsState()
        {
            using (var form = new MainForm())
            {
                ImageButton speak = Field<ImageButton>(form, "btn_speak");
                var mouse = new MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0);
                Raise(speak, "OnMouseEnter", EventArgs.Empty);
                // Assert.Same compares references, so the exact image object of each state must be
                // shown.
                Assert.Same(speak.MoveImage, speak.Image);
                Raise(speak, "OnMouseDown", mouse);
                Assert.Same(speak.DownImage, speak.Image);
                Raise(speak, "OnMouseUp", mouse);
                Assert.Same(speak.MoveImage, speak.Image);
                Raise(speak, "OnMouseLeave", EventArgs.Empty);
                Assert.Same(speak.NormalImage, speak.Image);

                // btn_setting has only NormalImage: hovering and pressing keep it.
                ImageButton setting = Field<ImageButton>(form, "btn_setting");
                Raise(setting, "OnMouseEnter", EventArgs.Empty);
                Raise(setting, "OnMouseDown", mouse);
                // btn_setting's MoveImage and DownImage are null, so ShowState falls back to
                // NormalImage.
                Assert.Same(setting.NormalImage, setting.Image);
            }
        }
    }
}
