// Stand-in for the vendor's web report control: loads a report definition (a title, the query of
// its data source and the fields to show) and renders the query's rows as a plain HTML report.
using System.Collections.Generic;
using System.Data.Common;
using System.Linq;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Xml.Linq;

namespace C1.Web.C1WebReport
{
    /// <summary>The data of a report: a query (RecordSource) run on a connection through a provider.</summary>
    public class C1ReportDataSource
    {
        public string ProviderName { get; set; }
        public string ConnectionString { get; set; }
        public string RecordSource { get; set; }
    }

    /// <summary>A report definition.</summary>
    public class C1Report
    {
        public C1Report()
        {
            DataSource = new C1ReportDataSource();
            Fields = new List<string>();
        }

        public string Title { get; set; }
        public C1ReportDataSource DataSource { get; private set; }
        public List<string> Fields { get; private set; }

        /// <summary>Reads a definition: &lt;Report Title&gt;&lt;DataSource ProviderName ConnectionString RecordSource/&gt;&lt;Field Name/&gt;...</summary>
        internal void Load(string fileName)
        {
            XElement report = XElement.Load(fileName);
            XElement source = report.Element("DataSource");
            Title = (string)report.Attribute("Title");
            DataSource.ProviderName = (string)source.Attribute("ProviderName");
            DataSource.ConnectionString = (string)source.Attribute("ConnectionString");
            DataSource.RecordSource = (string)source.Attribute("RecordSource");
            Fields.Clear();
            Fields.AddRange(report.Elements("Field").Select(f => (string)f.Attribute("Name")));
        }
    }

    /// <summary>Where the report comes from: setting FileName loads that definition into the control's Report.</summary>
    public class C1ReportSource
    {
        readonly C1Report report;
        string fileName;

        internal C1ReportSource(C1Report report)
        {
            this.report = report;
        }

        public string FileName
        {
            get { return fileName; }
            set
            {
                fileName = value;
                report.Load(value);
            }
        }
    }

    public class C1WebReport : WebControl
    {
        public C1WebReport()
            : base(HtmlTextWriterTag.Div)
        {
            Report = new C1Report();
            ReportSource = new C1ReportSource(Report);
        }

        public C1Report Report { get; private set; }
        public C1ReportSource ReportSource { get; private set; }

        // The title, then a table of the fields of each record.
        protected override void RenderContents(HtmlTextWriter writer)
        {
            writer.RenderBeginTag(HtmlTextWriterTag.H3);
            writer.WriteEncodedText(Report.Title ?? "");
            writer.RenderEndTag();
            using (DbConnection connection = DbProviderFactories.GetFactory(Report.DataSource.ProviderName).CreateConnection())
            {
                connection.ConnectionString = Report.DataSource.ConnectionString;
                connection.Open();
                DbCommand command = connection.CreateCommand();
                command.CommandText = Report.DataSource.RecordSource;
                using (DbDataReader reader = command.ExecuteReader())
                {
                    writer.RenderBeginTag(HtmlTextWriterTag.Table);
                    writer.RenderBeginTag(HtmlTextWriterTag.Tr);
                    foreach (string field in Report.Fields)
                        Cell(writer, HtmlTextWriterTag.Th, field);
                    writer.RenderEndTag();
                    while (reader.Read())
                    {
                        writer.RenderBeginTag(HtmlTextWriterTag.Tr);
                        foreach (string field in Report.Fields)
                            Cell(writer, HtmlTextWriterTag.Td, reader[field].ToString());
                        writer.RenderEndTag();
                    }
                    writer.RenderEndTag();
                }
            }
        }

        static void Cell(HtmlTextWriter writer, HtmlTextWriterTag tag, string text)
        {
            writer.RenderBeginTag(tag);
            writer.WriteEncodedText(text);
            writer.RenderEndTag();
        }
    }
}
