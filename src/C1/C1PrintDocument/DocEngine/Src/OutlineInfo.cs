using System.ComponentModel;
using System.Xml.Serialization;

namespace C1.C1PrintDocument.DocEngine.Src
{
	/// <summary>
	/// Used to define outlines for a document.
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class OutlineInfo
	{
		private int _level;
		/// <summary>
		/// Starts null, not the empty string that the DefaultValue attribute on t declares.
		/// </summary>
		private string _text;

		/// <summary>
		/// This property not available at design time.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public int Level
		{
			get { return _level; }
			set { _level = value; }
		}

		/// <summary>
		/// Designer property-shortcut for Level property.
		/// </summary>
		[XmlAttribute]
		[DefaultValue(0)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		public int l
		{
			get { return _level; }
			set { _level = value; }
		}

		/// <summary>
		/// This property not available at design time.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string Text
		{
			get { return _text; }
			set { _text = value; }
		}

		/// <summary>
		/// Designer property-shortcut for Text property.
		/// </summary>
		[XmlAttribute]
		[DefaultValue("")]
		[EditorBrowsable(EditorBrowsableState.Never)]
		public string t
		{
			get { return _text; }
			set { _text = value; }
		}

		/// <summary>
		/// Used with the OutlineInfo class to define outlines for a document.
		/// </summary>
		public OutlineInfo()
		{
		}

		/// <summary>
		/// Used with the OutlineInfo class to define outlines for a document.
		/// </summary>
		/// <param name="level">Desired hierarchical structure of the document outline.</param>
		/// <param name="text">Text to display in the document outline.</param>
		public OutlineInfo(int level, string text)
		{
			_level = level;
			_text = text;
		}
	}
}
