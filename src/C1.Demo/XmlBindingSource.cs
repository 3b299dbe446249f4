using System.ComponentModel;
using System.Data;
using System.IO;
using System.Windows.Forms;

namespace C1.Demo
{
	/// <summary>
	/// Binding source over a DataSet of XML documents, loaded when it is created. Each document is
	/// one data member, named Table1, Table2, ... in the order the documents are added.
	/// </summary>
	[ToolboxItem(false)]
	public class XmlBindingSource : BindingSource
	{
		private DataSet data;

		public XmlBindingSource()
		{
			LoadXml();
		}
		/// <summary>
		/// Starts with an empty DataSet as the data source; derived classes add their documents.
		/// </summary>
		protected virtual void LoadXml()
		{
			data = new DataSet();
			DataSource = data;
		}
		/// <summary>
		/// Adds the rows of a document (its innermost elements, the last table the DataSet infers,
		/// e.g. the DataRow elements of ChartData/DataRows) as a new data member.
		/// </summary>
		protected void AddDataMember(string xml)
		{
			DataSet doc = new DataSet();
			doc.ReadXml(new StringReader(xml));

			DataTable rows = doc.Tables[doc.Tables.Count - 1].Copy();
			// Leaves out the key columns that the DataSet adds to nest the elements.
			for (int n = rows.Columns.Count - 1; n >= 0; n--)
				if (rows.Columns[n].ColumnMapping == MappingType.Hidden)
					rows.Columns.RemoveAt(n);
			rows.TableName = string.Empty;	// named by the collection
			data.Tables.Add(rows);
		}
	}
}
