// Stand-in for the commercial FastReport preview control: shows the laid-out report as text with a print button.
using System.Drawing;
using System.Windows.Forms;

namespace FastReport.Preview
{
    public class PreviewControl : UserControl
    {
        /// <summary>
        /// The report appears as monospaced text in a read-only TextBox, whereas FastReport's
        /// control renders the prepared pages.
        /// </summary>
        private readonly TextBox page = new TextBox { Multiline = true, ReadOnly = true, WordWrap = false, ScrollBars = ScrollBars.Both, Dock = DockStyle.Fill, BackColor = Color.White, Font = new Font(FontFamily.GenericMonospace, 9f), TabStop = false };
        private readonly ToolStripButton print = new ToolStripButton("Yazdır");
        private Report report;

        public PreviewControl()
        {
            var bar = new ToolStrip { Dock = DockStyle.Top };
            bar.Items.Add(print);
            print.Click += (s, e) => report?.Print();
            Controls.Add(page);
            Controls.Add(bar);
        }

        internal void ShowReport(Report shown, string text)
        {
            report = shown;
            page.Text = text;
        }
    }
}
