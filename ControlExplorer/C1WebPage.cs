/*
 * Before page initialization, swaps the master page path's "MasterPage" text for "BlankPage" when
 * the WinFormsHost app setting is exactly "true".
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.Configuration;

    public class C1WebPage : Page
    {
        protected override void OnPreInit( EventArgs e )
        {
            bool hostWinForms = WebConfigurationManager.AppSettings[ "WinFormsHost" ] == "true";
            if( hostWinForms )
            {
                // ASP.NET only allows MasterPageFile to change during or before PreInit, so this
                // must run here.
                this.MasterPageFile = MasterPageFile.Replace( "MasterPage", "BlankPage" );
            }

            base.OnPreInit( e );
        }
    }
