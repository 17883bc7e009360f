// Stand-in for DevExpress.Utils: appearance settings, the flyout panel and the enums the designers name, on plain WinForms.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum WordWrap { Default, Wrap, NoWrap }

    public class AppearanceOptions
    {
        public bool UseFont { get; set; }
        public bool UseForeColor { get; set; }
        public bool UseBackColor { get; set; }
        public bool UseTextOptions { get; set; }
    }

    public class TextOptions
    {
        /// <summary>
        /// WordWrap is only stored here and never reaches the control, whereas DevExpress applies
        /// it when drawing text.
        /// </summary>
        public WordWrap WordWrap { get; set; }
    }

    /// <summary>Font and colours of a control; each value set goes straight onto the control.</summary>
    public class AppearanceObject
    {
        private readonly Control sahip;
        public AppearanceObject(Control sahip) { this.sahip = sahip; }
        public AppearanceOptions Options { get; } = new AppearanceOptions();
        public TextOptions TextOptions { get; } = new TextOptions();
        public Font Font { get { return sahip.Font; } set { sahip.Font = value; } }
        public Color ForeColor { get { return sahip.ForeColor; } set { sahip.ForeColor = value; } }
        public Color BackColor { get { return sahip.BackColor; } set { sahip.BackColor = value; } }
    }

    public class FlyoutPanelOptions
    {
        public Win.PopupToolWindowAnchor AnchorType { get; set; }
        public Win.PopupToolWindowAnimation AnimationType { get; set; }
    }

    /// <summary>A panel kept hidden until ShowPopup shows it over its owner.</summary>
    public class FlyoutPanel : Panel, ISupportInitialize
    {
        public FlyoutPanel() { Visible = false; }
        public FlyoutPanelOptions Options { get; } = new FlyoutPanelOptions();
        public Control OwnerControl { get; set; }

        public void ShowPopup()
        {
            // Only the Center anchor moves the panel here, and AnimationType is never read. The
            // DevExpress flyout panel positions itself for every anchor type and animates.
            if (Options.AnchorType == Win.PopupToolWindowAnchor.Center && OwnerControl != null)
                Location = new Point((OwnerControl.ClientSize.Width - Width) / 2, (OwnerControl.ClientSize.Height - Height) / 2);
            Visible = true;
            BringToFront();
        }

        public void HidePopup() { Visible = false; }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    /// <summary>The content area of a FlyoutPanel.</summary>
    public class FlyoutPanelControl : Panel, ISupportInitialize
    {
        public FlyoutPanelControl() { Appearance = new AppearanceObject(this); }
        public AppearanceObject Appearance { get; }
        public FlyoutPanel FlyoutPanel { get; set; }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}

namespace DevExpress.Utils.Win
{
    public enum PopupToolWindowAnchor { TopRight, TopLeft, Top, Bottom, Left, Right, Center, Manual }
    public enum PopupToolWindowAnimation { Fade, Slide }
}
