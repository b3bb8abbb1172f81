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
            try
            {
                ImageBox.Image = Image.FromFile(MainForm.ImageFormPath);
            }
            catch (OutOfMemoryException)
            {
                // The picked file is not a picture.
                MessageBox.Show("불러오기에 실패하였습니다.");
                Close();
            }
        }
    }
}
