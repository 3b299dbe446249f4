using System.ComponentModel;

namespace C1.Demo
{
	/// <summary>
	/// A property of a component, as ActionListDropDown shows and edits it. A value that is set is
	/// converted to the property's type first: an enum's raw value, or text.
	/// </summary>
	public class Association
	{
		private object _component;
		private PropertyDescriptor _desc;

		public Association(object component, string property)
		{
			_component = component;
			_desc = TypeDescriptor.GetProperties(component)[property];
		}

		public PropertyDescriptor Descriptor
		{
			get { return _desc; }
		}

		public object Value
		{
			get { return _desc.GetValue(_component); }
			set
			{
				System.Type t = _desc.PropertyType;

				if (t.IsEnum && !(value is string))
					value = System.Enum.ToObject(t, value);
				else if (value != null && !t.IsInstanceOfType(value))
					value = _desc.Converter.ConvertFrom(value);

				_desc.SetValue(_component, value);
			}
		}
	}
}
