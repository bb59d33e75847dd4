// Stand-in for Crystal Reports, a report renderer that cannot be had here. It holds only the
// CrystalDecisions members that the report viewer forms and their report classes use. It lays
// out nothing: its viewer control shows what the report was given, that is the text of its
// text objects and the rows of its table in the data set passed to SetDataSource.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;

namespace CrystalDecisions.CrystalReports.Engine
{
    /// <summary>A named object placed in a report section.</summary>
    public class ReportObject
    {
        public ReportObject(string name)
        {
            Name = name;
        }

        public string Name { get; }
    }

    /// <summary>A report object that prints a text.</summary>
    public class TextObject : ReportObject
    {
        public TextObject(string name) : base(name)
        {
        }

        public string Text { get; set; } = "";
    }

    /// <summary>The objects of a section, found by name.</summary>
    public class ReportObjects : IEnumerable<ReportObject>
    {
        private readonly List<ReportObject> objects;

        public ReportObjects(IEnumerable<ReportObject> objects)
        {
            this.objects = objects.ToList();
        }

        /// <summary>The object of that name, or null when the section has none.</summary>
        public ReportObject this[string name] => objects.FirstOrDefault(o => o.Name == name);

        public IEnumerator<ReportObject> GetEnumerator() => objects.GetEnumerator();

        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    /// <summary>A band of a report, such as its page header, holding report objects.</summary>
    public class Section
    {
        public Section(string name, params ReportObject[] objects)
        {
            Name = name;
            ReportObjects = new ReportObjects(objects);
        }

        public string Name { get; }

        public ReportObjects ReportObjects { get; }
    }

    /// <summary>A report and the data set it runs on.</summary>
    public class ReportDocument : Component
    {
        public DataSet DataSource { get; private set; }

        /// <summary>Which rows of the table the report lists (a DataView row filter here); empty for all.</summary>
        public string RecordSelectionFormula { get; set; } = "";

        public void SetDataSource(DataSet dataSet)
        {
            DataSource = dataSet;
        }
    }

    /// <summary>
    /// Base of the classes generated for the project's reports: each names its report file, the
    /// data set table it lists and its sections.
    /// </summary>
    public abstract class ReportClass : ReportDocument
    {
        protected ReportClass(string resourceName, string tableName, params Section[] sections)
        {
            ResourceName = resourceName;
            TableName = tableName;
            Sections = sections;
        }

        public string ResourceName { get; }

        public string TableName { get; }

        public IList<Section> Sections { get; }
    }
}

namespace CrystalDecisions.Windows.Forms
{
    using CrystalDecisions.CrystalReports.Engine;

    /// <summary>
    /// Shows a report: a header with the report's name and the text of its text objects, and a
    /// grid of the rows of the report's table.
    /// </summary>
    public class CrystalReportViewer : UserControl
    {
        private readonly Label header = new Label { Dock = DockStyle.Top, Height = 40, Padding = new Padding(6) };
        private readonly DataGridView grid = new DataGridView
        {
            Dock = DockStyle.Fill,
            ReadOnly = true,
            AllowUserToAddRows = false,
            AllowUserToDeleteRows = false,
            BackgroundColor = System.Drawing.SystemColors.Window,
            AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells,
        };
        private object reportSource;

        public CrystalReportViewer()
        {
            Controls.Add(grid);
            Controls.Add(header);
        }

        public int ActiveViewIndex { get; set; }

        public object ReportSource
        {
            get => reportSource;
            set
            {
                reportSource = value;
                ShowReport();
            }
        }

        private void ShowReport()
        {
            var report = reportSource as ReportClass;
            if (report == null)
            {
                header.Text = "";
                grid.DataSource = null;
                return;
            }
            var texts = report.Sections.SelectMany(s => s.ReportObjects).OfType<TextObject>()
                .Select(t => t.Name + ": " + t.Text);
            header.Text = report.ResourceName + "    " + string.Join("    ", texts);
            grid.DataMember = "";
            grid.DataSource = report.DataSource == null ? null
                : new DataView(report.DataSource.Tables[report.TableName], report.RecordSelectionFormula, "", DataViewRowState.CurrentRows);
        }
    }
}
