// Stand-in for the ReportViewer WinForms control (Microsoft.Reporting.WinForms), which is not served here.
// It renders no report layout: RefreshReport shows the first data source's table in a grid, titled by the
// report's resource name and its parameters. Only the members 007 calls.
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using System.Windows.Forms;

namespace Microsoft.Reporting.WinForms
{
    public class ReportViewer : UserControl
    {
        private readonly DataGridView _grid = new DataGridView { Dock = DockStyle.Fill, ReadOnly = true };
        private readonly Label _title = new Label { Dock = DockStyle.Top, AutoSize = true };

        public ReportViewer()
        {
            Controls.Add(_grid);
            Controls.Add(_title);
        }

        public LocalReport LocalReport { get; } = new LocalReport();

        public void RefreshReport()
        {
            _title.Text = LocalReport.ReportEmbeddedResource + " " +
                string.Join(", ", LocalReport.Parameters.Select(p => p.Name + "=" + string.Join("; ", p.Values)));
            _grid.DataSource = LocalReport.DataSources.Select(d => d.Value).FirstOrDefault();
        }
    }

    public class LocalReport
    {
        public Collection<ReportDataSource> DataSources { get; } = new Collection<ReportDataSource>();
        public string ReportEmbeddedResource { get; set; }
        internal List<ReportParameter> Parameters { get; } = new List<ReportParameter>();

        public void SetParameters(IEnumerable<ReportParameter> parameters)
        {
            foreach (ReportParameter parameter in parameters)
            {
                Parameters.RemoveAll(p => p.Name == parameter.Name);
                Parameters.Add(parameter);
            }
        }
    }

    public class ReportDataSource
    {
        public string Name { get; set; }
        public object Value { get; set; }
    }

    public class ReportParameter
    {
        public ReportParameter(string name, string value)
        {
            Name = name;
            Values = new[] { value };
        }

        public string Name { get; }
        public string[] Values { get; }
    }
}
