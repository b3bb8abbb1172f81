using System;
using System.Drawing;
using System.Windows.Forms;

namespace PictureBox
{
    public partial class ImageForm : Form
    {
        public ImageForm()
        {
            InitializeComponent();
        }

        private void ImageForm_Load(object sender, EventArgs e)
        {
            // MainForm hands the picked picture's path through its static ImageFormPath.
            ImageBox.Image = Image.FromFile(MainForm.ImageFormPath);
        }
    }
}
