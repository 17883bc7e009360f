// Stand-in for DevExpress.XtraEditors: SimpleButton and PictureEdit as plain WinForms Button and PictureBox.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraEditors
{
    public enum ImageLocation { Default, TopCenter, TopLeft, TopRight, MiddleCenter, MiddleLeft, MiddleRight, BottomCenter, BottomLeft, BottomRight }

    public class SimpleButtonImageOptions
    {
        private readonly Button sahip;
        private ImageLocation yer;
        public SimpleButtonImageOptions(Button sahip) { this.sahip = sahip; }
        public Image Image { get { return sahip.Image; } set { sahip.Image = value; } }
        public ImageLocation Location
        {
            get { return yer; }
            set
            {
                yer = value;
                // Only TopCenter puts the image above the text. Every other location gives
                // image-before-text, unlike DevExpress, which places each one as named.
                sahip.TextImageRelation = value == ImageLocation.TopCenter ? TextImageRelation.ImageAboveText : TextImageRelation.ImageBeforeText;
            }
        }
    }

    public class LookAndFeel
    {
        public string SkinName { get; set; }
        public bool UseDefaultLookAndFeel { get; set; } = true;
    }

    public class SimpleButton : Button
    {
        public SimpleButton()
        {
            Appearance = new AppearanceObject(this);
            ImageOptions = new SimpleButtonImageOptions(this);
            TextImageRelation = TextImageRelation.ImageBeforeText;
        }
        public AppearanceObject Appearance { get; }
        public SimpleButtonImageOptions ImageOptions { get; }
        public LookAndFeel LookAndFeel { get; } = new LookAndFeel();
    }

    public class PictureEdit : PictureBox
    {
        public PictureEdit() { SizeMode = PictureBoxSizeMode.Zoom; }
        public object EditValue { get { return Image; } set { Image = value as Image; } }
        public Repository.RepositoryItemPictureEdit Properties { get; } = new Repository.RepositoryItemPictureEdit();
    }
}

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemPictureEdit : ISupportInitialize
    {
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}
