// Stand-in for FastReport: Report (New, Load, RegisterData, SetParameterValue, Show, Dispose). It is not
// a report engine: the report file only names the report (its layout is not read, and a missing file is
// no error, since nothing of it is used), and Show opens a modal window with one grid per registered
// data source and a grid of the parameters.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace FastReport
{
    public class Report : Component
    {
        private readonly List<KeyValuePair<string, DataTable>> m_DataSources = new List<KeyValuePair<string, DataTable>>();
        private readonly List<KeyValuePair<string, object>> m_Parameters = new List<KeyValuePair<string, object>>();

        public Report()
        {
            FileName = string.Empty;
        }

        /// <summary>The report file named by the last Load.</summary>
        public string FileName { get; private set; }

        /// <summary>Names the report file; the window shows its name.</summary>
        public void Load(string fileName)
        {
            FileName = fileName ?? string.Empty;
        }

        /// <summary>Adds a table as a data source under a name; a second table under the same name replaces the first.</summary>
        public void RegisterData(DataTable data, string name)
        {
            m_DataSources.RemoveAll(p => string.Equals(p.Key, name, StringComparison.OrdinalIgnoreCase));
            m_DataSources.Add(new KeyValuePair<string, DataTable>(name, data));
        }

        /// <summary>Sets a parameter; setting a name again replaces its value.</summary>
        public void SetParameterValue(string complexName, object value)
        {
            int index = m_Parameters.FindIndex(p => string.Equals(p.Key, complexName, StringComparison.OrdinalIgnoreCase));
            KeyValuePair<string, object> entry = new KeyValuePair<string, object>(complexName, value);
            if (index >= 0) m_Parameters[index] = entry;
            else m_Parameters.Add(entry);
        }

        /// <summary>Shows the registered data and the parameters in a window and returns when it closes.</summary>
        public void Show()
        {
            using (Form window = BuildWindow())
            {
                window.ShowDialog();
            }
        }

        private string ReportName
        {
            get
            {
                // The callers build paths with a backslash, which is no separator on every system.
                string name = FileName;
                int cut = Math.Max(name.LastIndexOf('\\'), name.LastIndexOf('/'));
                if (cut >= 0) name = name.Substring(cut + 1);
                int dot = name.LastIndexOf('.');
                if (dot > 0) name = name.Substring(0, dot);
                return name.Length > 0 ? name : "Report";
            }
        }

        private Form BuildWindow()
        {
            Form window = new Form();
            window.Text = ReportName;
            window.StartPosition = FormStartPosition.CenterScreen;
            window.Size = new Size(800, 550);
            window.ShowInTaskbar = false;
            window.KeyPreview = true;
            window.KeyDown += (sender, e) => { if (e.KeyCode == Keys.Escape) window.Close(); };

            TabControl tabs = new TabControl();
            tabs.Dock = DockStyle.Fill;
            foreach (KeyValuePair<string, DataTable> source in m_DataSources)
            {
                DataGridView grid = NewGrid();
                grid.DataSource = source.Value;
                AddPage(tabs, source.Key + " (" + (source.Value == null ? 0 : source.Value.Rows.Count) + ")", grid);
            }

            DataGridView parameters = NewGrid();
            parameters.Columns.Add("Name", "Name");
            parameters.Columns.Add("Value", "Value");
            foreach (KeyValuePair<string, object> p in m_Parameters)
            {
                parameters.Rows.Add(p.Key, p.Value == null || p.Value is DBNull ? string.Empty : Convert.ToString(p.Value));
            }
            AddPage(tabs, "Parameters", parameters);

            window.Controls.Add(tabs);
            return window;
        }

        private static DataGridView NewGrid()
        {
            DataGridView grid = new DataGridView();
            grid.Dock = DockStyle.Fill;
            grid.ReadOnly = true;
            grid.AllowUserToAddRows = false;
            grid.AllowUserToDeleteRows = false;
            grid.RowHeadersVisible = false;
            grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells;
            grid.BackgroundColor = SystemColors.Window;
            return grid;
        }

        private static void AddPage(TabControl tabs, string title, Control content)
        {
            TabPage page = new TabPage(title);
            page.Controls.Add(content);
            tabs.TabPages.Add(page);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                m_DataSources.Clear();
                m_Parameters.Clear();
            }
            base.Dispose(disposing);
        }
    }
}
