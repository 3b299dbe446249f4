namespace C1.C1PrintDocument.Util {
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Globalization;

		// NOTE: It's not clear wheter we want to internationalize this.
		// Presumably it's easier to work with Color.FromName().
    public class StrConv {

	    /// <summary>
	    /// Null gives null; other text is parsed with the invariant culture, so results do not
	    /// depend on the user's locale.
	    /// </summary>
	    static public Object ValueFromString(Type type, string value) {
		    if (value != null) {
			    TypeConverter conv = TypeDescriptor.GetConverter(type);
			    return conv.ConvertFromString(null, CultureInfo.InvariantCulture, value);
		    }
            else return null;
	    }
    }
}
