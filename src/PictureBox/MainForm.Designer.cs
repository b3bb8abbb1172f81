namespace PictureBox
{
    partial class MainForm
    {
        /// <summary>
        /// 필수 디자이너 변수입니다.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 사용 중인 모든 리소스를 정리합니다.
        /// </summary>
        /// <param name="disposing">관리되는 리소스를 삭제해야 하면 true이고, 그렇지 않으면 false입니다.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form 디자이너 생성 코드

        /// <summary>
        /// 디자이너 지원에 필요한 메서드입니다. 
        /// 이 메서드의 내용을 코드 편집기로 수정하지 마세요.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MainForm));
            this.GetFileButton = new System.Windows.Forms.Button();
            this.PathTextBox = new System.Windows.Forms.TextBox();
            this.LoadButton = new System.Windows.Forms.Button();
            this.DeleteButton = new System.Windows.Forms.Button();
            this.PictureListBox = new System.Windows.Forms.ListBox();
            this.PictureBox = new System.Windows.Forms.PictureBox();
            this.OpenPictureDialog = new System.Windows.Forms.OpenFileDialog();
            this.FullScreenBox = new System.Windows.Forms.PictureBox();
            this.LockLoadButton = new System.Windows.Forms.Button();
            this.LockSaveButton = new System.Windows.Forms.Button();
            this.OpenBoxDialog = new System.Windows.Forms.OpenFileDialog();
            this.SaveBoxDialog = new System.Windows.Forms.SaveFileDialog();
            this.ZipGroup = new System.Windows.Forms.GroupBox();
            ((System.ComponentModel.ISupportInitialize)(this.PictureBox)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.FullScreenBox)).BeginInit();
            this.ZipGroup.SuspendLayout();
            this.SuspendLayout();
            // 
            // GetFileButton
            // 
            this.GetFileButton.Location = new System.Drawing.Point(382, 408);
            this.GetFileButton.Name = "GetFileButton";
            this.GetFileButton.Size = new System.Drawing.Size(32, 30);
            this.GetFileButton.TabIndex = 0;
            this.GetFileButton.Text = "...";
            this.GetFileButton.UseVisualStyleBackColor = true;
            this.GetFileButton.Click += new System.EventHandler(this.GetFileButton_Click);
            // 
            // PathTextBox
            // 
            this.PathTextBox.Font = new System.Drawing.Font("굴림", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(129)));
            this.PathTextBox.Location = new System.Drawing.Point(12, 408);
            this.PathTextBox.Name = "PathTextBox";
            this.PathTextBox.Size = new System.Drawing.Size(364, 30);
            this.PathTextBox.TabIndex = 1;
            // 
            // LoadButton
            // 
            this.LoadButton.Location = new System.Drawing.Point(465, 408);
            this.LoadButton.Name = "LoadButton";
            this.LoadButton.Size = new System.Drawing.Size(115, 30);
            this.LoadButton.TabIndex = 2;
            this.LoadButton.Text = "사진 불러오기";
            this.LoadButton.UseVisualStyleBackColor = true;
            this.LoadButton.Click += new System.EventHandler(this.LoadButton_Click);
            // 
            // DeleteButton
            // 
            this.DeleteButton.Location = new System.Drawing.Point(643, 333);
            this.DeleteButton.Name = "DeleteButton";
            this.DeleteButton.Size = new System.Drawing.Size(115, 30);
            this.DeleteButton.TabIndex = 3;
            this.DeleteButton.Text = "삭제하기";
            this.DeleteButton.UseVisualStyleBackColor = true;
            this.DeleteButton.Click += new System.EventHandler(this.DeleteButton_Click);
            // 
            // PictureListBox
            // 
            this.PictureListBox.FormattingEnabled = true;
            this.PictureListBox.ItemHeight = 15;
            this.PictureListBox.Location = new System.Drawing.Point(595, 14);
            this.PictureListBox.Name = "PictureListBox";
            this.PictureListBox.Size = new System.Drawing.Size(211, 319);
            this.PictureListBox.TabIndex = 4;
            this.PictureListBox.SelectedIndexChanged += new System.EventHandler(this.PictureListBox_SelectedIndexChanged);
            // 
            // PictureBox
            // 
            this.PictureBox.Location = new System.Drawing.Point(12, 14);
            this.PictureBox.Name = "PictureBox";
            this.PictureBox.Size = new System.Drawing.Size(568, 388);
            this.PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.PictureBox.TabIndex = 5;
            this.PictureBox.TabStop = false;
            // 
            // OpenPictureDialog
            // 
            this.OpenPictureDialog.Filter = "이미지|*.png;*.jpg;*.jpeg;*.bmp|움직이는 이미지|*.gif";
            // 
            // FullScreenBox
            // 
            this.FullScreenBox.Image = ((System.Drawing.Image)(resources.GetObject("FullScreenBox.Image")));
            this.FullScreenBox.Location = new System.Drawing.Point(12, 12);
            this.FullScreenBox.Name = "FullScreenBox";
            this.FullScreenBox.Size = new System.Drawing.Size(32, 32);
            this.FullScreenBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.FullScreenBox.TabIndex = 6;
            this.FullScreenBox.TabStop = false;
            this.FullScreenBox.Click += new System.EventHandler(this.FullScreenBox_Click);
            // 
            // LockLoadButton
            // 
            this.LockLoadButton.Location = new System.Drawing.Point(6, 24);
            this.LockLoadButton.Name = "LockLoadButton";
            this.LockLoadButton.Size = new System.Drawing.Size(86, 32);
            this.LockLoadButton.TabIndex = 7;
            this.LockLoadButton.Text = "Load";
            this.LockLoadButton.UseVisualStyleBackColor = true;
            this.LockLoadButton.Click += new System.EventHandler(this.LockLoadButton_Click);
            // 
            // LockSaveButton
            // 
            this.LockSaveButton.Location = new System.Drawing.Point(119, 24);
            this.LockSaveButton.Name = "LockSaveButton";
            this.LockSaveButton.Size = new System.Drawing.Size(86, 32);
            this.LockSaveButton.TabIndex = 8;
            this.LockSaveButton.Text = "Save";
            this.LockSaveButton.UseVisualStyleBackColor = true;
            this.LockSaveButton.Click += new System.EventHandler(this.LockSaveButton_Click);
            // 
            // OpenBoxDialog
            // 
            this.OpenBoxDialog.Filter = "이미지 키퍼|*.ikz|압축 파일|*.zip";
            // 
            // SaveBoxDialog
            // 
            this.SaveBoxDialog.Filter = "이미지 키퍼|*.ikz";
            // 
            // ZipGroup
            // 
            this.ZipGroup.Controls.Add(this.LockLoadButton);
            this.ZipGroup.Controls.Add(this.LockSaveButton);
            this.ZipGroup.Location = new System.Drawing.Point(595, 369);
            this.ZipGroup.Name = "ZipGroup";
            this.ZipGroup.Size = new System.Drawing.Size(211, 69);
            this.ZipGroup.TabIndex = 9;
            this.ZipGroup.TabStop = false;
            this.ZipGroup.Text = "이미지 블러오기/저장";
            // 
            // MainForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 15F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(818, 450);
            this.Controls.Add(this.ZipGroup);
            this.Controls.Add(this.FullScreenBox);
            this.Controls.Add(this.PictureBox);
            this.Controls.Add(this.PictureListBox);
            this.Controls.Add(this.DeleteButton);
            this.Controls.Add(this.LoadButton);
            this.Controls.Add(this.PathTextBox);
            this.Controls.Add(this.GetFileButton);
            this.Name = "MainForm";
            this.Text = "ImageKeeper";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.MainForm_FormClosing);
            this.Load += new System.EventHandler(this.MainForm_Load);
            ((System.ComponentModel.ISupportInitialize)(this.PictureBox)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.FullScreenBox)).EndInit();
            this.ZipGroup.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Button GetFileButton;
        private System.Windows.Forms.TextBox PathTextBox;
        private System.Windows.Forms.Button LoadButton;
        private System.Windows.Forms.Button DeleteButton;
        private System.Windows.Forms.ListBox PictureListBox;
        private System.Windows.Forms.PictureBox PictureBox;
        private System.Windows.Forms.OpenFileDialog OpenPictureDialog;
        private System.Windows.Forms.PictureBox FullScreenBox;
        private System.Windows.Forms.Button LockLoadButton;
        private System.Windows.Forms.Button LockSaveButton;
        private System.Windows.Forms.OpenFileDialog OpenBoxDialog;
        private System.Windows.Forms.SaveFileDialog SaveBoxDialog;
        private System.Windows.Forms.GroupBox ZipGroup;
    }
}
