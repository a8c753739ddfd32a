// Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine.ReportDocument and
// CrystalDecisions.Windows.Forms.CrystalReportViewer), a report renderer: the document keeps the
// file it loaded, its data and its parameter values; the viewer shows the report's name, the
// parameter values and the data as a table; PrintToPrinter prints the same through
// System.Drawing.Printing. A report file here is a placeholder: each non-empty line of it names a
// parameter field the report declares (a blank file declares none), and it has no subreports.
// Only the members the Client calls.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;

namespace CrystalDecisions.Shared
{
    public class ParameterField
    {
        public string Name { get; set; }
        public object CurrentValue { get; set; }
    }
}

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : IDisposable
    {
        public string FileName { get; private set; } = "";
        public string Name => Path.GetFileName(FileName.Replace('\\', '/'));
        public List<ReportDocument> Subreports { get; } = new List<ReportDocument>();
        public List<ParameterField> ParameterFields { get; } = new List<ParameterField>();
        internal DataTable Data { get; private set; }

        public void Load(string filename)
        {
            FileName = filename;
            ParameterFields.Clear();
            foreach (var line in File.ReadAllLines(filename).Select(l => l.Trim()).Where(l => l != ""))
                ParameterFields.Add(new ParameterField { Name = line });
        }

        /// Releases the loaded report: its data and parameters.
        public void Close() { Data = null; ParameterFields.Clear(); }
        public void SetDataSource(DataTable table) => Data = table;
        /// <summary>
        /// Only the DataSet's first table is kept and any others are dropped, whereas Crystal
        /// Reports matches each table of the DataSet to the report table of the same name.
        /// </summary>
        public void SetDataSource(DataSet dataSet) => Data = dataSet.Tables.Count > 0 ? dataSet.Tables[0] : null;
        public void SetParameterValue(int index, object value) => ParameterFields[index].CurrentValue = value;
        public void SetParameterValue(string name, object value) => ParameterFields.First(p => p.Name == name).CurrentValue = value;

        internal string Title => Path.GetFileNameWithoutExtension(Name);
        internal string ParameterText => string.Join(Environment.NewLine, ParameterFields.Select(p => p.Name + " = " + p.CurrentValue));

        /// Prints the report's name, parameter values and data rows as a table, page by page.
        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
        {
            using (var doc = new PrintDocument { DocumentName = Title })
            {
                // startPageN and endPageN are not used here, so every page of the data is printed;
                // Crystal Reports uses them to choose the pages to print.
                doc.PrinterSettings.Copies = (short)Math.Max(1, nCopies);
                doc.PrinterSettings.Collate = collated;
                int next = 0;
                doc.BeginPrint += (s, e) => next = 0;
                doc.PrintPage += (s, e) => next = PrintPage(e, next);
                doc.Print();
            }
        }

        int PrintPage(PrintPageEventArgs e, int row)
        {
            var g = e.Graphics;
            var m = e.MarginBounds;
            using (var font = new Font("Tahoma", 8))
            using (var bold = new Font("Tahoma", 8, FontStyle.Bold))
            using (var title = new Font("Tahoma", 12, FontStyle.Bold))
            using (var cell = new StringFormat(StringFormatFlags.NoWrap) { Trimming = StringTrimming.EllipsisCharacter })
            {
                float y = m.Top, h = font.GetHeight(g) + 2;
                if (row == 0)
                {
                    g.DrawString(Title, title, Brushes.Black, m.Left, y);
                    y += title.GetHeight(g) + 4;
                    if (ParameterFields.Count > 0)
                    {
                        g.DrawString(ParameterText, font, Brushes.Black, m.Left, y);
                        y += h * ParameterFields.Count + 4;
                    }
                }
                if (Data == null || Data.Columns.Count == 0) return 0;
                float w = (float)m.Width / Data.Columns.Count;
                void Line(Font f, Func<int, string> text)
                {
                    for (int c = 0; c < Data.Columns.Count; c++)
                        g.DrawString(text(c), f, Brushes.Black, new RectangleF(m.Left + c * w, y, w - 2, h), cell);
                    y += h;
                }
                Line(bold, c => Data.Columns[c].Caption);
                while (row < Data.Rows.Count && y + h <= m.Bottom)
                {
                    var r = Data.Rows[row++];
                    Line(font, c => Convert.ToString(r[c]));
                }
                e.HasMorePages = row < Data.Rows.Count;
                return e.HasMorePages ? row : 0;
            }
        }

        /// <summary>
        /// Dispose does nothing here, while the Crystal Reports document releases its loaded report
        /// when disposed.
        /// </summary>
        public void Dispose() { }
    }
}

namespace CrystalDecisions.Windows.Forms
{
    public class CrystalReportViewer : UserControl
    {
        readonly Label header = new Label { Dock = DockStyle.Top, AutoSize = true, Padding = new Padding(4) };
        readonly DataGridView grid = new DataGridView
        {
            Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
            BackgroundColor = SystemColors.Window, AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells,
        };
        object source;

        public CrystalReportViewer()
        {
            Controls.Add(grid);
            Controls.Add(header);
        }

        public int ActiveViewIndex { get; set; }
        /// <summary>
        /// The group tree settings and ActiveViewIndex are only stored. This viewer has no group
        /// tree panel or view tabs, which the Crystal Reports viewer shows or hides by these
        /// values.
        /// </summary>
        public bool DisplayGroupTree { get; set; }
        public bool ShowGroupTreeButton { get; set; }

        public object ReportSource
        {
            get => source;
            set
            {
                source = value;
                var r = value as ReportDocument;
                header.Text = r == null ? "" : r.ParameterFields.Count == 0 ? r.Title : r.Title + Environment.NewLine + r.ParameterText;
                header.Font = new Font(Font, FontStyle.Bold);
                grid.DataSource = r?.Data;
            }
        }
    }
}
