/*
 * Keeps a folder of pictures at a relative path and manages it through the form's controls. Files
 * picked in a dialog are copied in, listed by path relative to that folder, shown when selected,
 * deleted, opened in a separate form, and bundled into or restored from a Base64-wrapped zip
 * archive. Handlers rebuild full paths as the folder plus the listed name, so the list's entries
 * and the folder must agree. The shown picture holds its file open, so deletion frees it before
 * removing the file.
 */
using System;
using System.Drawing;
using System.IO;
using System.IO.Compression;
using System.Windows.Forms;

namespace PictureBox
{
    public partial class MainForm : Form
    {
        /// <summary>
        /// Path last chosen or typed; the duplicate filter in LoadButton_Click reads it back.
        /// </summary>
        private string PictureLocate = string.Empty;
        /// <summary>
        /// Relative paths resolve against the process's current directory, not the executable's
        /// folder.
        /// </summary>
        private string PictureBase = "../Pictures";
        /// <summary>
        /// Scratch folder for an overwrite restore; it is deleted after copying and again on
        /// closing if still present.
        /// </summary>
        private string temp = "../temp";
        /// <summary>
        /// Static handoff set just before ImageForm opens; it keeps the last opened path
        /// afterwards.
        /// </summary>
        public static string ImageFormPath = string.Empty;
        
        public MainForm()
        {
            InitializeComponent();
        }

        private void GetFileButton_Click(object sender, EventArgs e)
        {
            // Cancel leaves both the stored path and the text box unchanged.
            if(OpenPictureDialog.ShowDialog() == DialogResult.OK)
            {
                PictureLocate = OpenPictureDialog.FileName;
                PathTextBox.Text = PictureLocate;
            }
        }

        private void LoadButton_Click(object sender, EventArgs e)
        {
            try
            {
                // The text box is read again, so a typed path is used even without the dialog.
                PictureLocate = PathTextBox.Text;
                string FileName = Path.GetFileName(PictureLocate);
                // File.Copy without overwrite throws IOException when the name already exists,
                // shown as a duplicate (other I/O errors are unknown); an empty PictureLocate
                // throws ArgumentException, shown as no image chosen.
                File.Copy(PictureLocate, PictureBase + "/" + FileName);
                MessageBox.Show("불러오기에 성공하였습니다!");
                GetFileList();
            }
            catch (FileNotFoundException error)
            {
                // FileNotFoundException derives from IOException; placed first, it takes the
                // missing-source case before the duplicate filter.
                MessageBox.Show("불러오기에 실패하였습니다.");
                Log_Write(error.Message);
            }
            catch (ArgumentException)
            {
                MessageBox.Show("이미지가 선택되지 않았습니다.");
            }
            catch (IOException) when (File.Exists(PictureBase + "/" + Path.GetFileName(PictureLocate)))
            {
                // The filter checks the destination, so an I/O error with no file already there
                // falls to the general handler.
                MessageBox.Show("파일이 중복됩니다.");
            }
            catch (Exception error)
            {
                MessageBox.Show("알수 없는 오류입니다.");
                Log_Write(error.Message);
            }
        }

        private void DeleteButton_Click(object sender, EventArgs e)
        {
            // With nothing selected the index is -1 and the button does nothing.
            if(PictureListBox.SelectedIndex >= 0)
            {
                if(MessageBox.Show("정말로 삭제하시겠습니까?", "삭제?", MessageBoxButtons.YesNo) == DialogResult.Yes)
                {
                    string Select = PictureListBox.SelectedItem.ToString();
                    int SelectIndex = PictureListBox.SelectedIndex;
                    // Clearing the selection raises SelectedIndexChanged, which returns at once on
                    // null, so the file about to go is not reopened.
                    PictureListBox.SelectedItem = null;
                    this.PictureBox.Image = null;
                    // The detached image is not disposed here; collection and finalizers are what
                    // close its file before File.Delete.
                    GCRun();
                    File.Delete(PictureBase + "/" + Select);
                    // Removed by the saved index, since the selection is already cleared; the list
                    // is not rebuilt from disk.
                    PictureListBox.Items.RemoveAt(SelectIndex);
                }
            }
        }

        private void FullScreenBox_Click(object sender, EventArgs e)
        {
            if (PictureListBox.SelectedIndex < 0)
            {
                MessageBox.Show("선택된 이미지가 없습니다.");
            }
            else
            {
                // The item is a relative name, so a\b.png becomes ../Pictures/a\b.png.
                ImageFormPath = string.Format("{0}/{1}", PictureBase, PictureListBox.SelectedItem);

                new ImageForm().ShowDialog();
            }
        }

        private void LockLoadButton_Click(object sender, EventArgs e)
        {
            if(OpenBoxDialog.ShowDialog() == DialogResult.OK)
            {
                // The archive is Base64 text; it is decoded to zip bytes in memory, so the
                // chosen file stays as it was.
                byte[] Archive = Convert.FromBase64String(File.ReadAllText(OpenBoxDialog.FileName));

                try
                {
                    // ExtractToDirectory throws IOException when an entry's target already exists;
                    // entries extracted before that stay in place.
                    new ZipArchive(new MemoryStream(Archive)).ExtractToDirectory(PictureBase);
                    GetFileList();
                }
                catch (IOException)
                {
                    if (MessageBox.Show("이미 파일이 있습니다 덮어씌우시겠습니까?","",MessageBoxButtons.YesNo) == DialogResult.Yes)
                    {
                        DirectoryInfo DI = new DirectoryInfo(temp);
                        DI.Create();
                        DI.Attributes |= FileAttributes.Hidden;

                        if (Directory.Exists(temp))
                        {
                            Directory.Delete(temp, true);
                        }
                        // The scratch folder was just removed, so existing pictures cannot clash
                        // with this extraction.
                        new ZipArchive(new MemoryStream(Archive)).ExtractToDirectory(temp);

                        // Every file is copied with overwrite, those in subfolders to the same subfolder.
                        foreach (string FileName in Directory.GetFiles(temp, "*.*", SearchOption.AllDirectories))
                        {
                            // For ../temp\x\y.png the first 8 characters are cut, leaving x\y.png,
                            // which Combine places under ../Pictures.
                            string Target = Path.Combine(PictureBase, FileName.Substring(temp.Length + 1));
                            // Creates the subfolder when the picture folder lacks it.
                            Directory.CreateDirectory(Path.GetDirectoryName(Target));
                            File.Copy(FileName, Target, true);
                        }
                        Directory.Delete(temp, true);
                        GetFileList();
                    }
                    else
                    {
                        // Declining leaves any entries already extracted by the first attempt.
                        MessageBox.Show("파일 로딩에 실패하였습니다.");
                    }
                }
            }
            
        }

        private void LockSaveButton_Click(object sender, EventArgs e)
        {
            // Subfolders count as entries, so a folder holding only an empty subfolder still goes
            // on to save.
            if(Directory.GetFileSystemEntries(PictureBase).Length == 0)
            {
                MessageBox.Show("이런! 사진이 없군요!");
            }
            else
            {
                if (SaveBoxDialog.ShowDialog() == DialogResult.OK)
                {
                    try
                    {
                        ZipFile.CreateFromDirectory(PictureBase, SaveBoxDialog.FileName);
                    }
                    catch (IOException)
                    {
                        // CreateFromDirectory will not replace an existing file, so the chosen
                        // file is deleted and the zip built again.
                        File.Delete(SaveBoxDialog.FileName);
                        ZipFile.CreateFromDirectory(PictureBase, SaveBoxDialog.FileName);
                    }
                    // Reached only when a zip was built; the saved archive is Base64 of zip bytes,
                    // which the load handler reverses.
                    File.WriteAllText(SaveBoxDialog.FileName, Convert.ToBase64String(File.ReadAllBytes(SaveBoxDialog.FileName)));
                    
                }
            }
            
        }

        private void MainForm_Load(object sender, EventArgs e)
        {
            // Made on first run so listing and copying have a target.
            if(!Directory.Exists(PictureBase))
            {
                Directory.CreateDirectory(PictureBase);
            }
            GetFileList();
        }

        private void MainForm_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Removes a scratch folder left by a restore that did not finish.
            if (Directory.Exists(temp))
            {
                Directory.Delete(temp, true);
            }
        }

        private void PictureListBox_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Null when the selection is cleared or the list emptied.
            if (PictureListBox.SelectedItem == null) return;
            string Select = PictureListBox.SelectedItem.ToString();
            // Image.FromFile keeps the file open while the image lives, which is why deletion
            // first releases the displayed image, and a picture is disposed once another replaces it.
            Image Previous = this.PictureBox.Image;
            try
            {
                this.PictureBox.Image = Image.FromFile(PictureBase + "/" + Select);
            }
            catch (OutOfMemoryException)
            {
                // Image.FromFile throws this for a file that is not a picture.
                this.PictureBox.Image = null;
                MessageBox.Show("불러오기에 실패하였습니다.");
            }
            // Disposed only after the new image is assigned, so the box never holds a disposed
            // image.
            Previous?.Dispose();
        }

        public void GetFileList()
        {
            PictureListBox.Items.Clear();
            // The list holds paths relative to PictureBase, since all subdirectories are searched
            // and other handlers rebuild paths as PictureBase plus the listed name.
            foreach (string FileName in Directory.GetFiles(PictureBase, "*.*", SearchOption.AllDirectories))
            {
                // Cuts the folder and one separator: ../Pictures\a.png has its first 12 characters
                // removed, giving a.png.
                PictureListBox.Items.Add(FileName.Substring(PictureBase.Length + 1));
            }
        }

        public void Log_Write(string ExceptionMessage)
        {
            // Appends to Log.txt in the current directory, creating it when absent.
            File.AppendAllText("Log.txt", string.Format("RunTime Error\nDate : {0}\nError : {1}\n", DateTime.Now, ExceptionMessage));
        }

        public void GCRun()
        {
            // A blocking full collection followed by a wait for finalizers, so objects left
            // unreferenced are finalized before the caller continues.
            GC.Collect();
            GC.WaitForPendingFinalizers();
        }
    }
}
