using System;
using System.Drawing;
using System.Windows.Forms;

namespace Speaker.Core.Controls
{
    /// <summary>
    /// A button drawn with images: NormalImage, MoveImage while the mouse is over it and DownImage
    /// while it is pressed. A state without an image shows NormalImage.
    /// </summary>
    public class ImageButton : PictureBox
    {
        public Image NormalImage { get; set; }
        public Image MoveImage { get; set; }
        public Image DownImage { get; set; }

        public void Reset()
        {
            Image = NormalImage;
        }

        private void ShowState(Image image)
        {
            Image = image ?? NormalImage;
        }

        protected override void OnMouseEnter(EventArgs e)
        {
            ShowState(MoveImage);
            base.OnMouseEnter(e);
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            Reset();
            base.OnMouseLeave(e);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            ShowState(DownImage);
            base.OnMouseDown(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            ShowState(MoveImage);
            base.OnMouseUp(e);
        }
    }
}
