/*
 * Drives MainForm end to end through its named controls and checks four things: the picture
 * collection on disk, the list box, the full-screen viewer, and the Base64 zip archive the form
 * saves and reloads. Each test builds a fresh temporary tree and starts the form with Start. It
 * then triggers buttons with Click, which first queues the answers a Dialogs instance gives to the
 * modal dialogs that the click opens. Dialogs records every message box text in order, so tests
 * compare whole message sequences. Pictures are told apart by their pixel width.
 */
using System;
using System.Drawing;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace PictureBox.Tests
{
    /// <summary>
    /// Each test runs MainForm in a working directory of its own, since ../Pictures, ../temp and
    /// Log.txt are relative to it.
    /// </summary>
    public class MainFormTests : IDisposable
    {
        /// <summary>
        /// A new Guid for each test instance, so tests do not share Pictures, temp or Log.txt.
        /// </summary>
        private readonly string root = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
        private readonly string pictures;
        /// <summary>
        /// Kept so Dispose can put the process-wide current directory back.
        /// </summary>
        private readonly string previous = Directory.GetCurrentDirectory();
        /// <summary>
        /// Created before any form, so its timer is already polling when the first dialog opens.
        /// </summary>
        private readonly Dialogs dialogs = new Dialogs();
        /// <summary>
        /// Null until Start; each Start replaces it, and Dispose closes the latest one.
        /// </summary>
        private MainForm form;

        public MainFormTests()
        {
            // The form's ../Pictures, seen from the work directory below, resolves to this folder.
            pictures = Path.Combine(root, "Pictures");
            // root/work becomes the current directory, so Log.txt is written there and every ../
            // path the form uses points back into root.
            Directory.CreateDirectory(Path.Combine(root, "work"));
            Directory.SetCurrentDirectory(Path.Combine(root, "work"));
            // Mono's file dialogs open in the Desktop folder and refuse a file name while it is missing.
            Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", root);
        }

        /// <summary>
        /// The form closes while the tree still exists. The timer stops next. The current directory
        /// then leaves root before the whole tree is deleted recursively.
        /// </summary>
        public void Dispose()
        {
            if (form != null) form.Close();
            dialogs.Dispose();
            Directory.SetCurrentDirectory(previous);
            Directory.Delete(root, true);
        }

        /// <summary>
        /// Creates and shows a new MainForm, then pumps pending messages so its startup work has
        /// run before any assertion.
        /// </summary>
        private void Start()
        {
            form = new MainForm();
            form.Show();
            Application.DoEvents();
        }

        /// <summary>
        /// Searches nested controls by name. Single throws if the name is missing or appears twice,
        /// which fails the test at once.
        /// </summary>
        private T Find<T>(string name) where T : Control
        {
            return (T)form.Controls.Find(name, true).Single();
        }

        /// <summary>
        /// Cast throws if any list item is not a string.
        /// </summary>
        private string[] Listed()
        {
            return Find<ListBox>("PictureListBox").Items.Cast<string>().ToArray();
        }

        /// <summary>
        /// Writes a solid-colour PNG 30 pixels high. The width is the mark that later assertions
        /// read back, for example 40 for the original a.png and 70 for its replacement.
        /// </summary>
        private static string MakePicture(string path, Color color, int width = 40)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(path));
            using (Bitmap bitmap = new Bitmap(width, 30))
            {
                using (Graphics g = Graphics.FromImage(bitmap)) g.Clear(color);
                bitmap.Save(path, System.Drawing.Imaging.ImageFormat.Png);
            }
            return path;
        }

        /// <summary>
        /// Answers are queued before the click because the dialogs open inside the click handler
        /// and must find them there. Each answer is a button text with an optional file name.
        /// </summary>
        private void Click(string name, params string[][] answers)
        {
            foreach (string[] answer in answers) dialogs.Press(answer[0], answer.Length > 1 ? answer[1] : null);
            // Calls the protected OnClick through reflection, which raises Click on any control,
            // including the FullScreenBox picture box that has no PerformClick.
            typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(Find<Control>(name), new object[] { EventArgs.Empty });
            // Lets messages posted during the click, such as deferred dialog presses, finish
            // before the caller asserts.
            Application.DoEvents();
        }

        private void LoadPicture(string path)
        {
            // Fills the open dialog with the path, then loads the picked file into the collection.
            Click("GetFileButton", new[] { "Open", path });
            Click("LoadButton");
        }

        private string SaveArchive(string name)
        {
            // The archive is written to root/name through the save dialog, and that path is
            // returned.
            string archive = Path.Combine(root, name);
            Click("LockSaveButton", new[] { "Save", archive });
            return archive;
        }

        [Fact]
        public void StartCreatesPicturesAndListsThem()
        {
            Start();
            Assert.True(Directory.Exists(pictures));
            Assert.Empty(Listed());
            // Closed so the second Start reads a Pictures folder that now holds a.png.
            form.Close();

            MakePicture(Path.Combine(pictures, "a.png"), Color.Red);
            Start();
            Assert.Equal(new[] { "a.png" }, Listed());
        }

        [Fact]
        public void GetFilePutsPickedPathInTextBox()
        {
            // Kept outside Pictures so the load has something to copy in.
            string picked = MakePicture(Path.Combine(root, "in", "b.png"), Color.Blue);
            Start();
            Click("GetFileButton", new[] { "Open", picked });
            Assert.Equal(picked, Find<TextBox>("PathTextBox").Text);
        }

        [Fact]
        public void LoadCopiesPickedPictureIntoCollection()
        {
            string picked = MakePicture(Path.Combine(root, "in", "b.png"), Color.Blue);
            Start();
            LoadPicture(picked);
            Assert.Equal(new[] { "불러오기에 성공하였습니다!" }, dialogs.Messages);
            // The copy in the collection must match the picked file byte for byte.
            Assert.Equal(File.ReadAllBytes(picked), File.ReadAllBytes(Path.Combine(pictures, "b.png")));
            Assert.Equal(new[] { "b.png" }, Listed());
        }

        [Fact]
        public void LoadReportsEachMistakeAndLogsMissingFiles()
        {
            string picked = MakePicture(Path.Combine(root, "in", "b.png"), Color.Blue);
            string gone = MakePicture(Path.Combine(root, "in", "gone.png"), Color.Blue);
            Start();
            // Traced in order: no pick gives the not-selected message, a valid pick succeeds, the
            // same pick again is a duplicate, and gone.png picked then deleted fails twice.
            Click("LoadButton");
            LoadPicture(picked);
            Click("LoadButton");
            Click("GetFileButton", new[] { "Open", gone });
            File.Delete(gone);
            Click("LoadButton");
            Click("LoadButton");
            Assert.Equal(new[] { "이미지가 선택되지 않았습니다.", "불러오기에 성공하였습니다!", "파일이 중복됩니다.",
                "불러오기에 실패하였습니다.", "불러오기에 실패하였습니다." }, dialogs.Messages);
            // Only the two missing-file loads are expected to log, as two three-line entries
            // starting at indexes 0 and 3.
            string[] log = File.ReadAllLines("Log.txt");
            Assert.Equal(6, log.Length);
            Assert.Equal(new[] { "RunTime Error", "RunTime Error" }, new[] { log[0], log[3] });
            Assert.StartsWith("Error : ", log[5]);
        }

        [Fact]
        public void PickingShowsPictureIncludingSubfolders()
        {
            MakePicture(Path.Combine(pictures, "a.png"), Color.Red, 40);
            MakePicture(Path.Combine(pictures, "sub", "c.png"), Color.Green, 60);
            // A non-picture file is still listed; selecting it must report a failure and clear the
            // preview.
            File.WriteAllText(Path.Combine(pictures, "notes.txt"), "not a picture");
            Start();
            ListBox list = Find<ListBox>("PictureListBox");
            // Sorted because listing order is not asserted; the subfolder entry uses a forward
            // slash.
            Assert.Equal(new[] { "a.png", "notes.txt", "sub/c.png" }, Listed().OrderBy(n => n));
            list.SelectedItem = "sub/c.png";
            // A width of 60 identifies sub/c.png as the picture shown.
            Assert.Equal(60, Find<System.Windows.Forms.PictureBox>("PictureBox").Image.Width);
            list.SelectedItem = "a.png";
            Assert.Equal(40, Find<System.Windows.Forms.PictureBox>("PictureBox").Image.Width);
            list.SelectedItem = "notes.txt";
            Assert.Equal(new[] { "불러오기에 실패하였습니다." }, dialogs.Messages);
            Assert.Null(Find<System.Windows.Forms.PictureBox>("PictureBox").Image);
        }

        [Fact]
        public void DeleteRemovesFileOnlyWhenConfirmed()
        {
            MakePicture(Path.Combine(pictures, "a.png"), Color.Red);
            Start();
            Find<ListBox>("PictureListBox").SelectedIndex = 0;
            // No must keep the file; Yes then deletes it and leaves the list empty.
            Click("DeleteButton", new[] { "No" });
            Assert.True(File.Exists(Path.Combine(pictures, "a.png")));
            Click("DeleteButton", new[] { "Yes" });
            Assert.False(File.Exists(Path.Combine(pictures, "a.png")));
            Assert.Empty(Listed());
        }

        [Fact]
        public void FullScreenShowsPickedPictureZoomed()
        {
            MakePicture(Path.Combine(pictures, "a.png"), Color.Red, 50);
            Start();
            // With nothing selected, the click reports a message and opens no window.
            Click("FullScreenBox");
            Assert.Equal(new[] { "선택된 이미지가 없습니다." }, dialogs.Messages);
            Assert.Empty(dialogs.Windows);

            Find<ListBox>("PictureListBox").SelectedIndex = 0;
            Click("FullScreenBox");
            // Dialogs records and closes the full-screen window, so its picture box can be
            // inspected afterwards.
            ImageForm view = Assert.IsType<ImageForm>(dialogs.Windows.Single());
            System.Windows.Forms.PictureBox box = view.Controls.OfType<System.Windows.Forms.PictureBox>().Single();
            Assert.Equal(DockStyle.Fill, box.Dock);
            Assert.Equal(PictureBoxSizeMode.Zoom, box.SizeMode);
            Assert.Equal(50, box.Image.Width);

            File.WriteAllText(Path.Combine(pictures, "notes.txt"), "not a picture");
            // Refreshes the list so it includes a file added outside the form.
            form.GetFileList();
            Find<ListBox>("PictureListBox").SelectedItem = "notes.txt";
            Click("FullScreenBox");
            // Selecting notes.txt and clicking each report a failure, and no second window is
            // recorded.
            Assert.Equal(new[] { "선택된 이미지가 없습니다.", "불러오기에 실패하였습니다.", "불러오기에 실패하였습니다." }, dialogs.Messages);
            Assert.Single(dialogs.Windows);
        }

        [Fact]
        public void SaveWritesCollectionAsBase64Zip()
        {
            Start();
            // An empty collection must give the no-pictures message without a save dialog, so no
            // answer is queued.
            Click("LockSaveButton");
            Assert.Equal(new[] { "이런! 사진이 없군요!" }, dialogs.Messages);

            MakePicture(Path.Combine(pictures, "a.png"), Color.Red);
            string archive = SaveArchive("box.ikz");
            // The archive file holds Base64 text of a zip whose entries are the collection's
            // relative paths.
            using (ZipArchive zip = new ZipArchive(new MemoryStream(Convert.FromBase64String(File.ReadAllText(archive)))))
            {
                Assert.Equal(new[] { "a.png" }, zip.Entries.Select(entry => entry.FullName));
            }
        }

        [Fact]
        public void LoadArchiveListsItAndLeavesArchiveAsItWas()
        {
            MakePicture(Path.Combine(pictures, "a.png"), Color.Red);
            Start();
            string archive = SaveArchive("box.ikz");
            string saved = File.ReadAllText(archive);
            // Removing the picture and refreshing the list means only the archive load can bring
            // a.png back.
            File.Delete(Path.Combine(pictures, "a.png"));
            form.GetFileList();

            Click("LockLoadButton", new[] { "Open", archive });
            Assert.Equal(new[] { "a.png" }, Listed());
            // Loading must not rewrite or consume the archive.
            Assert.Equal(saved, File.ReadAllText(archive));
        }

        [Fact]
        public void LoadArchiveWithClashAsksToOverwrite()
        {
            string picture = MakePicture(Path.Combine(pictures, "a.png"), Color.Red, 40);
            string inFolder = MakePicture(Path.Combine(pictures, "sub", "c.png"), Color.Green);
            Start();
            string archive = SaveArchive("box.ikz");
            string saved = File.ReadAllText(archive);
            // Replaces a.png with a 70-pixel picture so the clash shows by width, and removes
            // sub/c.png.
            MakePicture(picture, Color.Blue, 70);
            File.Delete(inFolder);

            // Answers the open dialog, then No to the overwrite question. The load is expected to
            // give up and keep the 70-pixel file.
            Click("LockLoadButton", new[] { "Open", archive }, new[] { "No" });
            Assert.Equal(new[] { "이미 파일이 있습니다 덮어씌우시겠습니까?", "파일 로딩에 실패하였습니다." }, dialogs.Messages);
            // Decoded from a byte copy so no handle on the file stays open before the next load
            // overwrites it.
            Assert.Equal(70, Image.FromStream(new MemoryStream(File.ReadAllBytes(picture))).Width);
            Assert.Equal(saved, File.ReadAllText(archive));

            // Yes restores the archived 40-pixel a.png and the deleted sub/c.png.
            Click("LockLoadButton", new[] { "Open", archive }, new[] { "Yes" });
            Assert.Equal(40, Image.FromStream(new MemoryStream(File.ReadAllBytes(picture))).Width);
            Assert.True(File.Exists(inFolder));
            Assert.Equal(saved, File.ReadAllText(archive));
            // root/temp is the form's ../temp; closing the form is expected to delete it.
            Directory.CreateDirectory(Path.Combine(root, "temp"));
            form.Close();
            Assert.False(Directory.Exists(Path.Combine(root, "temp")));
        }
    }
}
