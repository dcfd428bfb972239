// Stand-in for Microsoft.Reporting.WinForms (the report viewer), which no registry serves here:
// only the members the program calls. The viewer is a plain grid that shows the rows of the
// bound data sources in the columns of the fields that the .rdlc file names for each data set.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;

namespace Microsoft.Reporting.WinForms
{
    public class ReportDataSource
    {
        public ReportDataSource(string name, object value) { Name = name; Value = value; }
        public string Name { get; set; }
        public object Value { get; set; }
    }

    public class LocalReport
    {
        public string ReportPath { get; set; }
        public string DisplayName { get; set; }
        public Collection<ReportDataSource> DataSources { get; } = new Collection<ReportDataSource>();
    }

    public class ReportViewer : UserControl
    {
        private readonly Label titulo = new Label { Dock = DockStyle.Top, Height = 20 };
        private readonly DataGridView grade = new DataGridView
        {
            Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false,
            AutoGenerateColumns = false, RowHeadersVisible = false
        };

        public ReportViewer()
        {
            Controls.Add(grade);
            Controls.Add(titulo);
        }

        public LocalReport LocalReport { get; } = new LocalReport();

        /// <summary>The report's rows as shown, one array of cell texts a row.</summary>
        public IList<string[]> Linhas =>
            grade.Rows.Cast<DataGridViewRow>().Select(r => r.Cells.Cast<DataGridViewCell>().Select(c => Convert.ToString(c.Value)).ToArray()).ToList();

        // Reads the fields of each data set from the .rdlc and shows the rows of its data source.
        public void RefreshReport()
        {
            titulo.Text = LocalReport.DisplayName;
            grade.Columns.Clear();
            grade.Rows.Clear();
            XNamespace ns = XDocument.Load(LocalReport.ReportPath).Root.Name.Namespace;
            foreach (var dataSet in XDocument.Load(LocalReport.ReportPath).Descendants(ns + "DataSet"))
            {
                var fonte = LocalReport.DataSources.FirstOrDefault(d => d.Name == (string)dataSet.Attribute("Name"));
                if (fonte == null) continue;
                var campos = dataSet.Descendants(ns + "Field").Select(f => (string)f.Element(ns + "DataField") ?? (string)f.Attribute("Name")).ToList();
                int inicio = grade.Columns.Count;
                foreach (var campo in campos) grade.Columns.Add(campo, campo);
                foreach (var item in (IEnumerable)fonte.Value)
                {
                    var valores = new object[grade.Columns.Count];
                    for (int i = 0; i < campos.Count; i++)
                        valores[inicio + i] = item.GetType().GetProperty(campos[i])?.GetValue(item, null);
                    grade.Rows.Add(valores);
                }
            }
        }
    }
}
