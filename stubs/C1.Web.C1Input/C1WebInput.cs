// Stand-in for the vendor's input controls (mask, date and numeric editors): plain text inputs
// that keep their text and values on post backs; a mask is a pattern that the browser and the post
// back check; no spinning in the browser.
using System;
using System.Collections.Specialized;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace C1.Web.C1Input
{
    /// <summary>
    /// A text input; its mask is shown as the input's placeholder and is the pattern that its text
    /// must fit, else a post back keeps the text before. With a PasswordChar the text is hidden and
    /// not sent back to the browser. TextChanged is raised on a post back that changed it.
    /// </summary>
    public class C1WebMaskEdit : WebControl, IPostBackDataHandler
    {
        static readonly object TextChangedEvent = new object();

        public C1WebMaskEdit()
            : base(HtmlTextWriterTag.Input)
        {
        }

        public virtual string Text
        {
            get { return (string)ViewState["Text"] ?? ""; }
            set { ViewState["Text"] = value; }
        }

        public string Mask { get; set; }

        public string PasswordChar { get; set; }

        // The mask as a regular expression of the browser's and .NET's: 0 a digit, 9 a digit or a
        // space, | between words to choose from, any other character itself.
        string Pattern
        {
            get
            {
                return string.Concat(Mask.Select(c => c == '0' ? @"\d" : c == '9' ? @"[\d ]"
                    : @"^$\.*+?()[]{}/".IndexOf(c) >= 0 ? @"\" + c : c.ToString()));
            }
        }

        public event EventHandler TextChanged
        {
            add { Events.AddHandler(TextChangedEvent, value); }
            remove { Events.RemoveHandler(TextChangedEvent, value); }
        }

        protected override void AddAttributesToRender(HtmlTextWriter writer)
        {
            base.AddAttributesToRender(writer);
            writer.AddAttribute(HtmlTextWriterAttribute.Type, string.IsNullOrEmpty(PasswordChar) ? "text" : "password");
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID);
            if (string.IsNullOrEmpty(PasswordChar))
                writer.AddAttribute(HtmlTextWriterAttribute.Value, Text);
            if (!string.IsNullOrEmpty(Mask))
            {
                writer.AddAttribute("placeholder", Mask);
                writer.AddAttribute("pattern", Pattern);
            }
        }

        public bool LoadPostData(string postDataKey, NameValueCollection postCollection)
        {
            string posted = postCollection[postDataKey];
            // Empty fits, as in the browser.
            if (posted == Text || !string.IsNullOrEmpty(Mask) && !Regex.IsMatch(posted, "^(?:" + Pattern + ")?$", RegexOptions.ECMAScript))
                return false;
            Text = posted;
            return true;
        }

        public void RaisePostDataChangedEvent()
        {
            EventHandler handler = (EventHandler)Events[TextChangedEvent];
            if (handler != null)
                handler(this, EventArgs.Empty);
        }
    }

    /// <summary>A date and time shown in DateFormat (a .NET format string); what is typed is read as a date, else left unchanged.</summary>
    public class C1WebDateEdit : C1WebMaskEdit
    {
        public C1WebDateEdit()
        {
            DateFormat = "G";
        }

        public string DateFormat { get; set; }

        public DateTime Date
        {
            set { base.Text = value.ToString(DateFormat); }
        }

        public override string Text
        {
            get { return base.Text; }
            set
            {
                DateTime typed;
                if (DateTime.TryParse(value, out typed))
                    Date = typed;
            }
        }
    }

    /// <summary>
    /// A number shown with DecimalPlaces in the given Culture (default: the server's); what is
    /// typed is read in that culture and held within MinValue and MaxValue, else left unchanged.
    /// </summary>
    public class C1WebNumericEdit : C1WebMaskEdit
    {
        public C1WebNumericEdit()
        {
            MinValue = double.MinValue;
            MaxValue = double.MaxValue;
            DecimalPlaces = 2;
            Culture = CultureInfo.CurrentCulture;
        }

        public double Value
        {
            get { return (double?)ViewState["Value"] ?? 0; }
            set { ViewState["Value"] = Math.Min(Math.Max(value, MinValue), MaxValue); }
        }

        public double MinValue { get; set; }
        public double MaxValue { get; set; }
        public int DecimalPlaces { get; set; }
        public CultureInfo Culture { get; set; }

        public override string Text
        {
            get { return Format(Value); }
            set
            {
                double typed;
                if (double.TryParse(value.Replace(Culture.NumberFormat.PercentSymbol, ""), NumberStyles.Any, Culture, out typed))
                    Value = typed;
            }
        }

        protected virtual string Format(double value)
        {
            return value.ToString("N" + DecimalPlaces, Culture);
        }
    }

    /// <summary>A number shown as a percentage: Value 12.5 is "12.50 %".</summary>
    public class C1WebPercentEdit : C1WebNumericEdit
    {
        protected override string Format(double value)
        {
            return (value / 100).ToString("P" + DecimalPlaces, Culture);
        }
    }

    /// <summary>An amount shown with the culture's currency symbol.</summary>
    public class C1WebCurrencyEdit : C1WebNumericEdit
    {
        protected override string Format(double value)
        {
            return value.ToString("C" + DecimalPlaces, Culture);
        }
    }
}
