using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;

using GALRITIX.Properties;

using TurboVUi;

namespace GALRITIX.Attachments
{
    public partial class ImageAttachment : UserControl
    {
        static int nextUniqueIdentifier;

        private int _uniqueIdentifier;
        public int uniqueIdentifier
        {
            get { return _uniqueIdentifier; }
            set { _uniqueIdentifier = value; }
        }

        private int _orderIndex;
        public int orderIndex
        {
            get { return _orderIndex; }
            set { _orderIndex = value; }
        }

        private ImageFetcher imageFetcher;

        private string _description;

        public string Title
        { 
            get { return lblImageName.Text; }
            set { lblImageName.Text = value; }
        }

        private AttachmentID _attachmentId;
        public AttachmentID AttachmentId
        {
            get
            {
                // Callers never receive null. When no ID is set they get a fresh empty
                // AttachmentID.
                if(_attachmentId != null)
                {
                    return _attachmentId;
                }
                else
                {
                    return new AttachmentID();
                }
            }
        }
        private bool isPermanent;
        private int imageRetrieveIndex;
        private int imageLoadAttempts;
        private bool inDelayedReload;
        private AttachmentItem attachmentItem;

        public ImageAttachment()
        {
            _attachmentId = new AttachmentID();
            isPermanent = true;
            imageRetrieveIndex = -1;
            InitializeComponent();
        }
        public ImageAttachment(AttachmentID attachmentID, int orderIndex, 
                                ImageFetcher imageFetcher, bool isPermanent, string name, string description) : this()
        {
            hasBytes = false;
            _imageBytes = new byte[0];
            _description = description;
            this.imageFetcher = imageFetcher;
            // The counter is shared by all instances, so each panel built with this constructor
            // gets a distinct identifier, starting at 1.
            nextUniqueIdentifier++;
            uniqueIdentifier = nextUniqueIdentifier;
            this.orderIndex = orderIndex;
            _attachmentId = attachmentID;
            picBoxImageDisplay.Visible = false;
            this.isPermanent = isPermanent;
            RegisterEvents();
            init(name);
        }

        bool hasValidAttachmentImage
        {
            get
            {
                // An image counts as stored only when it has a positive id and a non-empty
                // filename. Both Save and init depend on this test.
                if (AttachmentId.id > 0 && !String.IsNullOrEmpty(AttachmentId.filename))
                    return true;
                else
                    return false;
            }
        }

        public void RegisterEvents()
        {
            this.Disposed += ImageAttachment_Disposed;
            if (imageFetcher != null)
            {
                imageFetcher.ImageFetched += ImageFetcher_ImageFetched;
            }
        }
        private void ImageFetcher_ImageFetched(object sender, ImageFetchedEventArgs e)
        {
            // A reply is handled only if it matches this panel's latest request index. Replies to
            // other panels, or to older requests, are ignored.
            if (e.imageRetrieveIndex == this.imageRetrieveIndex)
            {
                if (e.imageBytes.Length > 0)
                {
                    setImageFromBytes(e.imageBytes);
                }
                else
                {
                    // The retry schedule is 250 ms after the first empty reply and 1500 ms after
                    // the second. The third empty reply stops retrying and leaves the reload
                    // placeholder showing.
                    imageLoadAttempts++;
                    if (imageLoadAttempts < 3)
                    {
                        int delayInMilliseconds = 250;
                        if (imageLoadAttempts == 2)
                            delayInMilliseconds = 1500;
                        startDelayedImageReload(delayInMilliseconds);
                    }
                }
            }
        }
        
        void init(string name)
        {
            if (hasValidAttachmentImage)
            {
                // Save is shown but stays disabled until image bytes actually arrive.
                SetSetImageButtonProperties(true, true, "Change Image");
                SetRemoveImageButtonProperties(true, true, "Remove Image");
                SetSaveImageButtonProperties(true, false, "Save Image");
                setPictureImage();
                // The attempt counter is reset before the first fetch so the full retry schedule
                // applies.
                imageLoadAttempts = 0;
                startDelayedImageReload(1500);

            }
            else
            {
                SetSetImageButtonProperties(true, true, "Set/Change Image");
                SetRemoveImageButtonProperties(false, false, "Remove Image");
                SetSaveImageButtonProperties(false, false, "Save Image");
                hideImage();
            }
            Title = name;
        }

        public void startDelayedImageReload(int delayMilliseconds)
        {
            // Panels are staggered by orderIndex so they don't all fetch at once. For example, a
            // 1500 ms delay with orderIndex 2 waits 1500 + 2*250 = 2000 ms.
            var actualDelay = delayMilliseconds + this.orderIndex * 250;
            setPictureImage();
            int timeoutMs = 7500;
            Task.Run(() =>
            {
                // If a reload is already running, this request is dropped rather than queued.
                if (!inDelayedReload)
                {
                    inDelayedReload = true;
                    try
                    {
                        if (imageFetcher != null)
                        {
                            // This runs on a worker thread, so the UI setters below marshal
                            // themselves back to the control's thread.
                            setImageReloading();
                            System.Threading.Thread.Sleep(actualDelay);
                            // The returned index is stored before the fetch completes, so
                            // ImageFetcher_ImageFetched can match the reply to this request.
                            imageRetrieveIndex = imageFetcher.GetImage(AttachmentId, isPermanent, timeoutMs);
                            // A non-positive index means no request was issued, so no reply will
                            // come and the image is hidden.
                            if (imageRetrieveIndex <= 0)
                            {
                                hideImage();
                            }
                        }
                    }
                    catch
                    {

                    }
                    // The flag is cleared even when the fetch throws, so later reloads can still
                    // run.
                    inDelayedReload = false;
                }
            });
        }

        private void btnSetImage_Click(object sender, EventArgs e)
        {
            using (OpenFileDialog dlg = new OpenFileDialog())
            {
                //set the filter to images
                dlg.Title = "Select a .jpg file";
                dlg.Filter = "JPEG image|*.jpg";
                if (dlg.ShowDialog() == DialogResult.OK)
                {
                    // The ID is cleared before uploading, so Save and the retry path see no stored
                    // image until the upload completes.
                    _attachmentId = new AttachmentID();
                    SetSetImageButtonProperties(true, true, "Set/Change Image");
                    SetRemoveImageButtonProperties(false, false, "Remove Image");
                    SetSaveImageButtonProperties(false, false, "Save Image");
                    setPictureImage();
                    hideImage();
                    sendImage(dlg.FileName, _description);
                }
            }         
        }
        /// <summary>
        /// Save the bitmap image and add it to the attachment queue.
        /// </summary>
        /// <param name="filePath"></param>
        /// <param name="description"></param>
        private void sendImage(string filePath, string description)
        {
            //load the bmp attachment
            Bitmap imgBmp = new Bitmap(filePath);
            string uniqueFilename = makeFileNameUnique(Path.GetFileName(filePath));
            MemoryStream attachmentStream = new MemoryStream();
            // The picked file is always re-encoded as JPEG before sending.
            imgBmp.Save(attachmentStream, ImageFormat.Jpeg);
            imgBmp.Dispose();
            if (imageFetcher != null)
            {
                attachmentItem = imageFetcher.SendImage(attachmentStream, uniqueFilename, isPermanent, description);
                // The new ID arrives only through this status event. Until then _attachmentId
                // stays empty.
                attachmentItem.AttachmentItemStatusChanged += AttachmentItem_AttachmentItemStatusChanged;
            }
        }
        /// <summary>
        /// Creates a new filename from the old one by adding the date/time.
        /// </summary>
        /// <param name="filename"></param>
        /// <returns></returns>
        private string makeFileNameUnique(string filename)
        {
            DateTime dte = System.DateTime.Now;

            //now put it all together
            string name = Path.GetFileNameWithoutExtension(filename);
            // The stamp uses local time to the second. For example, "scan.jpg" becomes
            // "scan_YYYY-MM-DD-HHMMSS.jpg". Two picks of the same file within one second give the
            // same name.
            string uniqueString = dte.Year.ToString("d4")
                                +"-"+dte.Month.ToString("d2") 
                                +"-"+ dte.Day.ToString("d2") 
                                +"-"+ dte.Hour.ToString("d2") 
                                + dte.Minute.ToString("d2") 
                                + dte.Second.ToString("d2");

            string ext = Path.GetExtension(filename);

            return String.Format("{0}_{1}{2}",name,uniqueString,ext);
        }

        private void AttachmentItem_AttachmentItemStatusChanged(AttachmentItem attachmentItem)
        {
            //once the image has been sent and is complete, set the new attachment ID
            //and start the delayed image retrieval.
            if (attachmentItem.State == AttachmentState.Complete)
            {
                // The ID must be set before the reload, because the fetch reads AttachmentId.
                this._attachmentId = attachmentItem.attachment_id;
                // Each new upload starts with a fresh retry count.
                imageLoadAttempts = 0;
                startDelayedImageReload(100);
            }
        }

        private void setImageFromBytes(byte[] imageBytes)
        {
            if (imageBytes != null && imageBytes.Length > 0)
            {
                try
                {
                    using (MemoryStream imgStream = new MemoryStream(imageBytes))
                    using (Image decoded = Image.FromStream(imgStream))
                    {
                        // Decoding is tried first, and a decode failure falls through to
                        // hideImage. Only a decodable image enables Save. The picture shown is a
                        // copy, as an image read from a stream needs it open for as long as it is
                        // painted.
                        Image img = new Bitmap(decoded);

                        SetImageBitmapVisibility(img, true);
                        SetSetImageButtonProperties(true, true, "Change Image");
                        SetRemoveImageButtonProperties(true, true, "Remove Image");
                        SetSaveImageButtonProperties(true, true, "Save Image");
                        // These must be set after SetImageBitmapVisibility above, because that
                        // call clears them. Moving them earlier would leave Save with nothing to
                        // write.
                        hasBytes = true;
                        _imageBytes = imageBytes;
                    }
                }

                catch
                {
                    //sometimes we get a bad image resource so just hide the image.

                    hideImage();
                }
            }
            else
            {
                hideImage();
            }
        }

        private void hideImage()
        {
            // The button keeps its current visibility and is only disabled.
            SetSaveImageButtonProperties(btnSaveImage.Visible, false, "Save Image");
            SetImageBitmapVisibility(null, false);
        }

        private void setImageReloading()
        {
            Bitmap img = Properties.Resources.NeedsReload;

            SetSaveImageButtonProperties(btnSaveImage.Visible, false, "Save Image");
            SetImageBitmapVisibility(img, true);
        }

        private void setPictureImage()
        {
            Bitmap img = Properties.Resources.Picture;

            SetSaveImageButtonProperties(btnSaveImage.Visible, false, "Save Image");
            SetImageBitmapVisibility(img, true);
        }

        private bool hasBytes;
        private byte[] _imageBytes;

        private void SetImageBitmapVisibility(Image img, bool isVisible)
        {
            // Every call clears hasBytes and _imageBytes, including calls that only show a
            // placeholder. Save therefore writes bytes only while the last fetched image is still
            // on screen.
            hasBytes = false;
            _imageBytes = new byte[0];

            // These setters can be called from the worker thread in startDelayedImageReload.
            // Invoke runs the update on the UI thread and blocks until it is done.
            if (this.picBoxImageDisplay.InvokeRequired)
            {
                Action action = () => SetImageBitmapVisibility(img, isVisible);
                picBoxImageDisplay.Invoke(action);
                return;
            }
            // A null image leaves the previous picture in place and changes only visibility.
            if (img != null)
                picBoxImageDisplay.Image = img;
            picBoxImageDisplay.Visible = isVisible;
        }

        private void SetSetImageButtonProperties(bool isVisible, bool isEnabled, string text)
        {
            if (this.btnSetImage.InvokeRequired)
            {
                Action action = () => SetSetImageButtonProperties(isVisible, isEnabled, text);
                btnSetImage.Invoke(action);
                return;
            }
            btnSetImage.Visible = isVisible;
            btnSetImage.Enabled = isEnabled;
            btnSetImage.Text = text;
        }

        private void SetRemoveImageButtonProperties(bool isVisible, bool isEnabled, string text)
        {
            if (this.btnRemoveImage.InvokeRequired)
            {
                Action action = () => SetRemoveImageButtonProperties(isVisible, isEnabled, text);
                btnRemoveImage.Invoke(action);
                return;
            }
            btnRemoveImage.Visible = isVisible;
            btnRemoveImage.Enabled = isEnabled;
            btnRemoveImage.Text = text;
        }

        private void SetSaveImageButtonProperties(bool isVisible, bool isEnabled, string text)
        {
            if (this.btnSaveImage.InvokeRequired)
            {
                Action action = () => SetSaveImageButtonProperties(isVisible, isEnabled, text);
                btnSaveImage.Invoke(action);
                return;
            }
            btnSaveImage.Visible = isVisible;
            btnSaveImage.Enabled = isEnabled;
            btnSaveImage.Text = text;
        }

        private void btnRemoveImage_Click(object sender, EventArgs e)
        {
            setPictureImage();
            hideImage();
            SetSetImageButtonProperties(true, true, "Set/Change Image");
            SetRemoveImageButtonProperties(false, false, "Remove Image");
            SetSaveImageButtonProperties(false, false, "Save Image");
            // The ID is cleared last, after the buttons are reset. Only this panel's state changes
            // here; a fetch still pending no longer matches its request index.
            imageRetrieveIndex = -1;
            _attachmentId = new AttachmentID();
        }

        private void btnSaveImage_Click(object sender, EventArgs e)
        {
            // Saving needs both a stored attachment and a visible picture. The written bytes must
            // also still be held, as checked below.
            if (hasValidAttachmentImage &&picBoxImageDisplay.Visible)
            {
                SaveFileDialog dlg = new SaveFileDialog();
                dlg.Filter = "JPEG image|*.jpg";
                dlg.FileName = AttachmentId.filename;
                dlg.Title = "Specify text file export name";
                DialogResult result = dlg.ShowDialog();
                
                bool fileSaved = false;
                if (result == DialogResult.OK && !String.IsNullOrEmpty(dlg.FileName))
                {
                    try
                    {
                        if (File.Exists(dlg.FileName))
                        {
                            // if file already exist then delete it
                            File.Delete(dlg.FileName);
                        }

                        if (!File.Exists(dlg.FileName))
                        {
                            // the if statement above may leave the file in place if it cannot be deleted, so check it again
                            // create a file to hold the output
                            if (hasBytes && _imageBytes.Length > 0)
                            {
                                // CreateNew throws if the file reappeared after the delete. The
                                // catch below reports that message.
                                BinaryWriter writer = new BinaryWriter(new FileStream(dlg.FileName, FileMode.CreateNew, FileAccess.Write));
                                writer.Write(_imageBytes);
                                writer.Close();
                                fileSaved = true;
                            }
                        }

                        if (fileSaved)
                        {
                            MessageBox.Show("Image was successfully saved to: " + dlg.FileName + ".", "Save Image");
                        }
                        else
                        {
                            MessageBox.Show("Image was not saved to: " + dlg.FileName + ". Please try again later.", "Save Image Error");
                        }
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.Message, "TeleVitalsTrends");
                    }
                }
                dlg.Dispose();
            }
        }

        #region event handling

        /// <summary>
        /// Unhooking on dispose stops the fetcher from raising ImageFetched into a disposed
        /// control.
        /// </summary>
        private void ImageAttachment_Disposed(object sender, EventArgs e)
        {
            UnregisterEvents();
        }

        public void UnregisterEvents()
        {
            // The handler is removed from Disposed too, so calling UnregisterEvents directly
            // doesn't leave it attached.
            this.Disposed -= ImageAttachment_Disposed;
            if (imageFetcher != null)
            {
                imageFetcher.ImageFetched -= ImageFetcher_ImageFetched;
            }
        }

        #endregion
    }
}
