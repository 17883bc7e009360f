// Stand-in for the commercial FastReport engine: lays each registered table out as a plain text table, as the .frx names them, and prints it through System.Drawing.Printing.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Xml.Linq;

namespace FastReport
{
    /// <summary>A report: its layout file (.frx: a title and one table per data source) and the data handed to it.</summary>
    public class Report
    {
        private XElement design;
        private readonly Dictionary<string, DataTable> data = new Dictionary<string, DataTable>(StringComparer.OrdinalIgnoreCase);

        /// <summary>The control the report is shown in.</summary>
        public Preview.PreviewControl Preview { get; set; }

        public void Load(string fileName)
        {
            design = XDocument.Load(fileName).Root;
        }

        public void RegisterData(DataTable table, string name)
        {
            data[name] = table;
        }

        /// <summary>Lays the report out and shows it in <see cref="Preview"/>.</summary>
        public void Show()
        {
            Preview.ShowReport(this, Layout());
        }

        /// <summary>Lets the user pick a printer (or print to a file) and prints the laid-out report; says why when it can't.</summary>
        public void Print()
        {
            string[] lines = Layout().Split(new[] { Environment.NewLine }, StringSplitOptions.None);
            using (var doc = new PrintDocument())
            using (var dialog = new PrintDialog { Document = doc, AllowPrintToFile = true, UseEXDialog = true })
            {
                doc.DocumentName = (string)design.Attribute("Title") ?? "";
                if (dialog.ShowDialog() != DialogResult.OK) return;
                doc.PrintController = new StandardPrintController();
                int next = 0;
                doc.PrintPage += (s, e) =>
                {
                    // One monospace size for all pages, small enough for the widest line to fit.
                    using (var font = new Font(FontFamily.GenericMonospace, 8f))
                    {
                        float width = lines.Max(l => e.Graphics.MeasureString(l + " ", font).Width);
                        float size = Math.Max(4f, Math.Min(8f, 8f * e.MarginBounds.Width / Math.Max(width, 1f)));
                        using (var pageFont = new Font(FontFamily.GenericMonospace, size))
                        {
                            float height = pageFont.GetHeight(e.Graphics), y = e.MarginBounds.Top;
                            while (next < lines.Length && y + height <= e.MarginBounds.Bottom)
                            {
                                e.Graphics.DrawString(lines[next++], pageFont, Brushes.Black, e.MarginBounds.Left, y);
                                y += height;
                            }
                        }
                    }
                    e.HasMorePages = next < lines.Length;
                };
                try { doc.Print(); }
                catch (Exception ex) { MessageBox.Show(ex.Message, doc.DocumentName, MessageBoxButtons.OK, MessageBoxIcon.Warning); }
            }
        }

        /// <summary>The report as text: the title, then for each Table of the layout its title, a header,
        /// the rows of its data source and, where columns are marked Sum, a total line.</summary>
        internal string Layout()
        {
            var text = new StringBuilder();
            text.AppendLine((string)design.Attribute("Title") ?? "").AppendLine();
            foreach (XElement table in design.Elements("Table"))
            {
                text.AppendLine((string)table.Attribute("Title") ?? "");
                DataTable source;
                data.TryGetValue((string)table.Attribute("Source") ?? "", out source);
                if (source != null) LayoutTable(text, table, source);
                text.AppendLine();
            }
            return text.ToString();
        }

        private static void LayoutTable(StringBuilder text, XElement table, DataTable source)
        {
            var columns = table.Elements("Column").Select(c => new
            {
                Field = (string)c.Attribute("Field"),
                Title = (string)c.Attribute("Title") ?? (string)c.Attribute("Field"),
                Format = (string)c.Attribute("Format"),
                Sum = (bool?)c.Attribute("Sum") ?? false
            }).ToList();
            // A table that names no columns shows every column of its data.
            if (columns.Count == 0)
                columns = source.Columns.Cast<DataColumn>().Select(c => new { Field = c.ColumnName, Title = c.Caption, Format = (string)null, Sum = false }).ToList();

            var lines = new List<string[]> { columns.Select(c => c.Title).ToArray() };
            var sums = new decimal[columns.Count];
            foreach (DataRow row in source.Rows)
            {
                if (row.RowState == DataRowState.Deleted) continue;
                lines.Add(columns.Select((c, i) =>
                {
                    object value = source.Columns.Contains(c.Field) ? row[c.Field] : DBNull.Value;
                    if (c.Sum && value != DBNull.Value) sums[i] += Convert.ToDecimal(value);
                    return Cell(value, c.Format);
                }).ToArray());
            }
            bool anySum = columns.Any(c => c.Sum);
            if (anySum) lines.Add(columns.Select((c, i) => c.Sum ? Cell(sums[i], c.Format) : "").ToArray());

            bool[] right = columns.Select(c => source.Columns.Contains(c.Field) && IsNumber(source.Columns[c.Field].DataType)).ToArray();
            int[] widths = columns.Select((c, i) => lines.Max(l => l[i].Length)).ToArray();
            string rule = new string('-', widths.Sum() + 2 * (widths.Length - 1));
            for (int n = 0; n < lines.Count; n++)
            {
                if (n == 1 || (anySum && n == lines.Count - 1)) text.AppendLine(rule);
                text.AppendLine(string.Join("  ", lines[n].Select((cell, i) => right[i] ? cell.PadLeft(widths[i]) : cell.PadRight(widths[i]))).TrimEnd());
            }
        }

        private static string Cell(object value, string format)
        {
            if (value == null || value == DBNull.Value) return "";
            var formattable = value as IFormattable;
            if (formattable != null && !string.IsNullOrEmpty(format)) return formattable.ToString(format, CultureInfo.CurrentCulture);
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        private static bool IsNumber(Type type)
        {
            TypeCode code = Type.GetTypeCode(type);
            return code >= TypeCode.SByte && code <= TypeCode.Decimal;
        }
    }
}
