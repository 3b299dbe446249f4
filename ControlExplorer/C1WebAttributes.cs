using System;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.ComponentModel;
using System.Reflection;
using C1.Web.Command;

    /// <summary>
    /// Marks a page class or sample method with the text shown as its description; at most one per
    /// target.
    /// </summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Method, AllowMultiple = false)]
    public class C1DescriptionAttribute : System.ComponentModel.DescriptionAttribute
    {
        public C1DescriptionAttribute( string name )
            : base( name )
        {
        }
    }
    /// <summary>
    /// Marks a page class or sample method with its usage instructions; kept a distinct type so
    /// lookups can tell it apart from the description.
    /// </summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Method, AllowMultiple = false)]
    public class C1InstructionsAttribute : System.ComponentModel.DescriptionAttribute
    {
        public C1InstructionsAttribute( string name )
            : base( name )
        {
        }
    }
    /// <summary>
    /// Used by sample pages retrieve attributes (C1Description/C1Instructions) defined either in the page (container) or on the ShowSource method (literal holder).
    /// </summary>
    public class C1WebAttributes
    {
        /// <summary>
        /// Copies the text of the first attribute whose exact type is the requested one into the
        /// tab caption.
        /// </summary>
        private static void LookupAttributeType( object[] attributes, C1WebTabStripItem item, Type type )
        {
            for ( int i = 0; i < attributes.Length; i++ )
            {
                DescriptionAttribute attribute = attributes[i] as DescriptionAttribute;
                // Exact type match is required, since both custom attributes derive from
                // DescriptionAttribute and an "is" test would let a plain [Description] or the
                // other kind match.
                if ( attribute != null && attribute.GetType() == type )
                {
                    // The first matching attribute wins; with AllowMultiple=false there is at most
                    // one of each kind per target. If none matches, Text is left unchanged.
                    item.Text = attribute.Description;
                    break;
                }
            }
        }

        // Get the attribute from the page
        private static void GetAttribute( Control container, C1WebTabStripItem item, Type type )
        {
            // Reads from the BindingContainer's type, not the control's own type, so a control
            // nested in a template still finds the page's attributes; inherit=true also picks up
            // attributes declared on base page classes.
            object[] attrs = container.BindingContainer.GetType().GetCustomAttributes( typeof( DescriptionAttribute ), true );
            LookupAttributeType( attrs, item, type );
        }

        // Get the attribute from the method being viewed
        private static void GetAttribute( MethodInfo info, C1WebTabStripItem item, Type type )
        {
            // Method attributes are read without inheritance, so an override does not pick up
            // notes declared on the base method.
            object[] attrs = info.GetCustomAttributes( false );
            LookupAttributeType( attrs, item, type );
        }

        /// <summary>
        /// Gets the description from the current page via the custom attribute "Description".
        /// </summary>
        /// <param name="container">The container.</param>
        /// <param name="item">The tab strip item.</param>
        public static void GetDescription( Control container, C1WebTabStripItem item )
        {
            GetAttribute( container, item, typeof( C1DescriptionAttribute ) );
        }

        /// <summary>
        /// Gets the instructions from the current page via the custom attribute "Instructions".
        /// </summary>
        /// <param name="container">The container.</param>
        /// <param name="item">The tab strip item.</param>
        public static void GetInstructions( Control container, C1WebTabStripItem item )
        {
            GetAttribute( container, item, typeof( C1InstructionsAttribute ) );
        }

        /// <summary>
        /// Gets the description from the method being viewed.
        /// </summary>
        /// <param name="info">The info.</param>
        /// <param name="item">The tab strip item.</param>
        public static void GetDescription( MethodInfo info, C1WebTabStripItem item )
        {
            GetAttribute( info, item, typeof( C1DescriptionAttribute ) );
        }

        /// <summary>
        /// Gets the instructions from the method being viewed.
        /// </summary>
        /// <param name="info">The info.</param>
        /// <param name="item">The tab strip item.</param>
        public static void GetInstructions( MethodInfo info, C1WebTabStripItem item )
        {
            GetAttribute( info, item, typeof( C1InstructionsAttribute ) );
        }

        /// <summary>
        /// Same lookup as above, but renders the text as a hidden input instead of plain text.
        /// </summary>
        private static void LookupAttributeType( object[] attributes, Literal literal, Type type )
        {
            for ( int i = 0; i < attributes.Length; i++ )
            {
                DescriptionAttribute attribute = attributes[i] as DescriptionAttribute;
                if ( attribute != null && attribute.GetType() == type )
                {
                    // Only double quotes are escaped because the value sits inside a double-quoted
                    // attribute; other markup characters are written as they stand. The hidden
                    // input reuses the literal's ID so client script can find the text by that id.
                    literal.Text = string.Format( "<input type=\"hidden\" id=\"{0}\" value=\"{1}\"/>", literal.ID, attribute.Description.Replace( "\"", "&quot;" ) );
                    break;
                }
            }
        }

        // Get the attribute from the page
        private static void GetAttribute( Control container, Literal literal, Type type )
        {
            // Same lookup as the tab strip overload: the binding container's type, including
            // inherited attributes.
            object[] attrs = container.BindingContainer.GetType().GetCustomAttributes( typeof( DescriptionAttribute ), true );
            LookupAttributeType( attrs, literal, type );
        }

        // Get the attribute from the method being viewed
        private static void GetAttribute( MethodInfo info, Literal literal, Type type )
        {
            // Declared attributes only, without inheritance, as in the tab strip overload.
            object[] attrs = info.GetCustomAttributes( false );
            LookupAttributeType( attrs, literal, type );
        }

        /// <summary>
        /// Gets the description from the current page via the custom attribute "Description".
        /// </summary>
        /// <param name="container">The container.</param>
        /// <param name="literal">The literal.</param>
        public static void GetDescription( Control container, Literal literal )
        {
            GetAttribute( container, literal, typeof( C1DescriptionAttribute ) );
        }

        /// <summary>
        /// Gets the instructions from the current page via the custom attribute "Instructions".
        /// </summary>
        /// <param name="container">The container.</param>
        /// <param name="literal">The literal.</param>
        public static void GetInstructions( Control container, Literal literal )
        {
            GetAttribute( container, literal, typeof( C1InstructionsAttribute ) );
        }

        /// <summary>
        /// Gets the description from the method being viewed.
        /// </summary>
        /// <param name="info">The info.</param>
        /// <param name="literal">The literal.</param>
        public static void GetDescription( MethodInfo info, Literal literal )
        {
            GetAttribute( info, literal, typeof( C1DescriptionAttribute ) );
        }

        /// <summary>
        /// Gets the instructions from the method being viewed.
        /// </summary>
        /// <param name="info">The info.</param>
        /// <param name="literal">The literal.</param>
        public static void GetInstructions( MethodInfo info, Literal literal )
        {
            GetAttribute( info, literal, typeof( C1InstructionsAttribute ) );
        }

    }
