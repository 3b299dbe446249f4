/*
 * Holds UI string entries. UIString keeps the current value next to the default it was created
 * with, and IsDefault and Reset compare against or restore that default. UisSorter orders entries
 * by Ordinal, then by string key. UIStringsItemEventArgs hands a key, value, default flag and
 * description to event handlers as read-only properties.
 */
using System;
using System.ComponentModel;
using System.Globalization;

namespace LanleTo
{
	internal class UIString
	{
		public  int				Ordinal;
		public	string			Value = string.Empty;
		public	string			DefaultValue = string.Empty;
		public	string			Description = string.Empty;

		public UIString(int ordinal, string value, string description)
		{
			Ordinal = ordinal;
			// Value and DefaultValue start equal, so a new item reports IsDefault until Value is
			// reassigned.
			Value = DefaultValue = value;
			Description = description;
		}

		public bool IsDefault
		{
			get { return Value == DefaultValue; }
		}

		public void Reset()
		{
			Value = DefaultValue;
		}
	}

	// A small class to gather pieces of the UIString collection we'll
	// have to sort before adding them back to the UIStrings class.
	internal class UisSorter : IComparable
	{
		public object	Key;
		public string	StrKey;
		public UIString Uis;

		public UisSorter(object key, string strKey, UIString uis)
		{
			Key = key;
			StrKey = strKey;
			Uis = uis;
		}

		public int CompareTo(object obj)
		{
			UisSorter	uisorter = obj as UisSorter;

			// Anything that isn't a UisSorter sorts before this one.
			if (uisorter == null)
				return 1; // I'm greater than whatever you're saying...

			if (Uis.Ordinal < uisorter.Uis.Ordinal)
				return -1;
			if (Uis.Ordinal > uisorter.Uis.Ordinal)
				return 1;

			// Ordinal decides first. Equal ordinals fall back to a case-sensitive invariant
			// compare of StrKey; for example, ordinals 2 and 2 with keys "a" and "b" give a
			// negative result.
			return string.Compare(StrKey, uisorter.StrKey, false, System.Globalization.CultureInfo.InvariantCulture);
		}
	}

	public class UIStringsItemEventArgs : EventArgs
	{
		private object	_key;
		private string	_value;
		private bool	_isDefault;
		private string	_description;

		internal UIStringsItemEventArgs(object key, string value, bool isDefault, string description)
		{
			_key = key;
			_value = value;
			_isDefault = isDefault;
			_description = description;
		}

		[Description("The key of the item being added or changed.")]
		public object Key
		{
			get { return _key; }
		}

		[Description("The new string value.")]
		public string Value
		{
			get { return _value; }
		}

		[Description("True if the value is equal to the default string.")]
		public bool IsDefault
		{
			get { return _isDefault; }
		}

		[Description("The description provided for the item.")]
		public string Description
		{
			get { return _description; }
		}
	}
}
