/*
 * Sets column-level and row-level error text on a data row. A System.Data DataRowView is handled
 * directly. Any other object goes through reflection: a C1.Data.C1DataRow type is looked up, the
 * row is mapped with its FromDataItem method, and the matching setter is called. Each method
 * returns true after assigning the error. It returns false for a null row, when the type or
 * FromDataItem isn't found, or when FromDataItem returns null.
 */
using System;
using System.Data;
using System.Reflection;

namespace LanleTo
{	
	#region DbErrors
	//-------------------------------------------------------------------------------
	public sealed class DbErrors
	{
		// The type name of the optional C1DataRow object
		static private readonly string	c1DataRowTypeName = "C1.Data.C1DataRow";

		// Sets the RowError object of a DataRowView or a C1DataRow
		static public bool SetFieldError(object row, string fieldName, string errorText)
		{
			if (row == null)
				return false;

			if (row is System.Data.DataRowView)
			{
				((System.Data.DataRowView) row).Row.SetColumnError(fieldName, errorText);
				return true;
			}
			else
			{
				Type	type;

				// Only the assembly that defines the row's runtime type is searched, so a row from
				// an assembly without that type falls through to false.
				type = row.GetType().Assembly.GetType(c1DataRowTypeName);
				if (type != null)
				{
					// FromDataItem(object) is invoked as a static method (null target) to map the
					// row to its C1DataRow; a null result means no mapping.
					MethodInfo	m = type.GetMethod("FromDataItem", new Type[] {typeof(object)});
					if (m != null)
					{
						object	 c1DataRow;

						c1DataRow = m.Invoke(null, new object[] {row});
						if (c1DataRow != null)
						{
							// Picks the (string, string) overload so the error is keyed by field
							// name.
							m = c1DataRow.GetType().GetMethod("SetFieldError", new Type[] {typeof(string), typeof(string)});
							m.Invoke(c1DataRow, new object[] {fieldName, errorText});
							return true;
						}
					}
				}
			}

			return false;
		}

		static public bool SetFieldError(object row, int fieldIndex, string errorText)
		{
			if (row == null)
				return false;

			if (row is System.Data.DataRowView)
			{
				((System.Data.DataRowView) row).Row.SetColumnError(fieldIndex, errorText);
				return true;
			}
			else
			{
				System.Type	type;

				type = row.GetType().Assembly.GetType(c1DataRowTypeName);
				if (type != null)
				{
					MethodInfo	m = type.GetMethod("FromDataItem", new Type[] {typeof(object)});
					if (m != null)
					{
						object	 c1DataRow;

						c1DataRow = m.Invoke(null, new object[] {row});
						if (c1DataRow != null)
						{
							// Same path as the name-based overload, but the (int, string) overload
							// addresses the column by position.
							m = c1DataRow.GetType().GetMethod("SetFieldError", new Type[] {typeof(int), typeof(string)});
							m.Invoke(c1DataRow, new object[] {fieldIndex, errorText});
							return true;
						}
					}
				}
			}

			return false;
		}

		// sets RowError property
		static public bool SetRowError(object row, string errorText)
		{
			if (row == null)
				return false;

			if (row is System.Data.DataRowView)
			{
				((System.Data.DataRowView) row).Row.RowError = errorText;
				return true;
			}
			else
			{
				System.Type	type;

				type = row.GetType().Assembly.GetType(c1DataRowTypeName);
				if (type != null)
				{
					MethodInfo	m = type.GetMethod("FromDataItem", new Type[] {typeof(object)});
					if (m != null)
					{
						object			c1DataRow;
						PropertyInfo	p;

						c1DataRow = m.Invoke(null, new object[] {row});
						if (c1DataRow != null)
						{
							// The row-level error is set through the RowError property rather than
							// a method; the empty index array marks it as non-indexed.
							p = c1DataRow.GetType().GetProperty("RowError");
							p.SetValue(c1DataRow, errorText, new Object[] {});
							return true;
						}
					}
				}
			}

			return false;
		}
	}
	//-------------------------------------------------------------------------------
	#endregion
}
