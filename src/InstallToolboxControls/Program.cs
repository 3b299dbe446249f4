/*
 * Adds or removes Visual Studio toolbox items for component assemblies through DTE automation,
 * driven by the command line. Main first requires a registry key under HKLM, then registers the
 * class itself as the COM message filter for the STA thread. The filter stays registered while
 * CreateTab or DeleteTab drives a newly started DTE instance, and it is revoked only afterwards.
 * Both tab routines open a throwaway project, then find the named toolbox tab or add one.
 * DeleteTab uses the C1ToolboxNames table to turn each assembly file name into the item names it
 * removes.
 */
using System;
using System.IO;
using Microsoft.Win32;
using System.Runtime.InteropServices;
using EnvDTE;
using EnvDTE80;

// now wrap everything in a namespace
namespace InstallToolboxControls
{
  /// <summary>
  /// COM import of the OLE message filter interface, with its IID in the Guid attribute. The
  /// methods use PreserveSig, so their int results reach COM as raw return codes and are not turned
  /// into exceptions.
  /// </summary>
  [System.Runtime.InteropServices.ComImport,
  System.Runtime.InteropServices.InterfaceType(ComInterfaceType.InterfaceIsIUnknown),
  System.Runtime.InteropServices.Guid("00000016-0000-0000-C000-000000000046")]
  internal interface IOleMessageFilter
  {
    [System.Runtime.InteropServices.PreserveSig]
    int HandleInComingCall(int dwCallType, System.IntPtr hTaskCaller, int dwTickCount, System.IntPtr lpInterfaceInfo);

    [System.Runtime.InteropServices.PreserveSig]
    int RetryRejectedCall(System.IntPtr hTaskCallee, int dwTickCount, int dwRejectType);

    [System.Runtime.InteropServices.PreserveSig]
    int MessagePending(System.IntPtr hTaskCallee, int dwTickCount, int dwPendingType);
  }


  /// <summary>
  /// Program is both the entry point and the message filter object passed to
  /// CoRegisterMessageFilter, so one instance must exist for the whole run.
  /// </summary>
  internal class Program : IOleMessageFilter
  {

    [DllImport("ole32.dll")]
    private static extern int CoRegisterMessageFilter(IOleMessageFilter newFilter, out IOleMessageFilter oldFilter);

    [STAThread]
    static void Main(string[] args)
    {
      // Without the key, the program exits before any filter is registered or DTE is started. The
      // command line is then ignored.
      if (FindKey("SOFTWARE\\Microsoft\\VSA\\8.0\\") == false)
        return;

      Program messageFilter = new Program();
      // The filter must be in place before DTE is created, because the calls that follow go out of
      // process. Main is STAThread, which CoRegisterMessageFilter needs.
      messageFilter.Register();

      // Expected form is "-Install|-UnInstall -Net|-Asp|-Mobile path...". Both words are matched
      // without regard to case. For example, "-install -asp a.dll b.dll" calls CreateTab(ASP,
      // args), and args[2] and args[3] are the items added. With fewer than two arguments, or with
      // unknown words, nothing is done, but the filter is still registered and revoked.
      if ((args.Length > 1) && (args[0].Equals("-Install", StringComparison.CurrentCultureIgnoreCase)))
      {
        if (args[1].Equals("-Net", StringComparison.CurrentCultureIgnoreCase))
        {
          CreateTab(NET, args);
        }
        else if (args[1].Equals("-Asp", StringComparison.CurrentCultureIgnoreCase))
        {
          CreateTab(ASP, args);
        }
        else if (args[1].Equals("-Mobile", StringComparison.CurrentCultureIgnoreCase))
        {
          CreateTab(MOB, args);
        }
      }
      else if ((args.Length > 1) && (args[0].Equals("-UnInstall", StringComparison.CurrentCultureIgnoreCase)))
      {
        if (args[1].Equals("-Net", StringComparison.CurrentCultureIgnoreCase))
        {
          DeleteTab(NET, args);
        }
        else if (args[1].Equals("-Asp", StringComparison.CurrentCultureIgnoreCase))
        {
          DeleteTab(ASP, args);
        }
        else if (args[1].Equals("-Mobile", StringComparison.CurrentCultureIgnoreCase))
        {
          DeleteTab(MOB, args);
        }
      }

      // The filter is revoked only after all DTE calls have returned.
      messageFilter.Revoke();
      // Forcing a collection and waiting for finalizers lets the remaining runtime callable
      // wrappers release their COM references before the process ends.
      GC.Collect();
      GC.WaitForPendingFinalizers();
    }

    /// <summary>
    /// These three strings are the tab captions searched for or created. CreateTab also passes them
    /// as the item name.
    /// </summary>
    const string NET = "ComponentOne Studio for .NET 2.0";
    const string ASP = "ComponentOne Studio for ASP.NET 2.0";
    const string MOB = "ComponentOne Mobile Studio 2.0";

    /// <summary>
    /// Deletion goes through the selection: the first item whose Name equals ctrlName is selected,
    /// then SelectedItem is deleted. A null or unmatched name leaves the tab unchanged. Only one
    /// matching item is removed per call.
    /// </summary>
    static void RemoveToolboxItem(ToolBoxTab tab, string ctrlName)
    {
      bool bItemFound = false;
      foreach (ToolBoxItem item in tab.ToolBoxItems)
      {
        if (item.Name == ctrlName)
        {
          bItemFound = true;
          item.Select();
          break;
        }
      }
      if (bItemFound)
      {
        tab.ToolBoxItems.SelectedItem.Delete();
      }
    }

    /// <summary>
    /// Returns true only when OpenSubKey gives a non-null key; the key is opened writable and
    /// closed at once.
    /// </summary>
    static bool FindKey(string keyPath)
    {
      RegistryKey regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(keyPath, true);
      if (regKey != null)
      {
        regKey.Close();
        return true;
      }
      return false;
    }

    /// <summary>
    /// The table is matched by exact, case-sensitive file name. It always returns seven slots,
    /// filled from index 0; slots that are not used stay null. For example, "C1.Win.C1List.2.dll"
    /// gives {"C1List", "C1Combo", null, null, null, null, null}. An unknown name gives seven
    /// nulls, so the caller removes nothing. No case may list more than seven names, or indexing
    /// past 6 would throw.
    /// </summary>
    private static string[] C1ToolboxNames(string dll)
    {
      string[] toolBoxItemNames = new string[7];

      switch (dll)
      {
        case "C1.C1DataExtender.2.dll":
          toolBoxItemNames[0] = "C1DataViewSet";
          break;

        case "C1.C1Excel.2.dll":
          toolBoxItemNames[0] = "C1XLBook";
          break;

        case "C1.C1Flash.2.dll":
          toolBoxItemNames[0] = "C1FlashSlide";
          toolBoxItemNames[1] = "C1FlashMovie";
          toolBoxItemNames[2] = "C1FlashCanvas";
          break;

        case "C1.C1Pdf.2.dll":
          toolBoxItemNames[0] = "C1PdfDocument";
          break;

        case "C1.C1Preview.2.dll":
          toolBoxItemNames[0] = "C1PrintDocument";
          break;

        case "C1.C1PrintDocument.Classic.2.dll":
          toolBoxItemNames[0] = "C1PrintDocument";
          break;

        case "C1.CF.C1Chart.2.dll":
          toolBoxItemNames[0] = "C1Chart";
          break;

        case "C1.CF.C1FlexGrid.2.dll":
          toolBoxItemNames[0] = "C1FlexGrid";
          toolBoxItemNames[1] = "C1MaskedTextBox";
          break;

        case "C1.Data.2.dll":
          toolBoxItemNames[0] = "C1DataTableSource";
          toolBoxItemNames[1] = "C1DataSetLogic";
          toolBoxItemNames[2] = "C1TableLogic";
          toolBoxItemNames[3] = "C1SchemaDef";
          toolBoxItemNames[4] = "C1DataView";
          toolBoxItemNames[5] = "C1DataSet";
          toolBoxItemNames[6] = "C1SchemaRef";
          break;

        case "C1.Data.Design.2.dll":
          toolBoxItemNames[0] = "DBImportTablesCtrl";
          toolBoxItemNames[1] = "XsdSchemaImportCtrl";
          toolBoxItemNames[2] = "FinishDbImportCtrl";
          toolBoxItemNames[3] = "ExpressImportCtrl";
          toolBoxItemNames[4] = "ConversionWelcomeCtrl";
          toolBoxItemNames[5] = "AdoNetImportCtrl";
          break;

        case "C1.Data.Express.2.dll":
          toolBoxItemNames[0] = "C1ExpressView";
          toolBoxItemNames[1] = "C1ExpressTable";
          toolBoxItemNames[2] = "C1ExpressConnection";
          break;

        case "C1.Win.C1BarCode.2.dll":
          toolBoxItemNames[0] = "C1BarCode";
          break;

        case "C1.Win.C1Chart3D.2.dll":
          toolBoxItemNames[0] = "C1Chart3D";
          break;

        case "C1.Win.C1Chart.2.dll":
          toolBoxItemNames[0] = "C1Chart";
          break;

        case "C1.Win.C1Command.2.dll":
          toolBoxItemNames[0] = "C1ToolBar";
          toolBoxItemNames[1] = "C1OutBar";
          toolBoxItemNames[2] = "C1MainMenu";
          toolBoxItemNames[3] = "C1DockingTab";
          toolBoxItemNames[4] = "C1ContextMenu";
          toolBoxItemNames[5] = "C1CommandDock";
          break;

        case "C1.Win.C1FlexGrid.2.dll":
          toolBoxItemNames[0] = "C1FlexGrid";
          break;

        case "C1.Win.C1FlexGrid.Classic.2.dll":
          toolBoxItemNames[0] = "C1FlexGridClassic";
          break;

        case "C1.Win.C1List.2.dll":
          toolBoxItemNames[0] = "C1List";
          toolBoxItemNames[1] = "C1Combo";
          break;

        case "C1.Win.C1Input.2.dll":
          toolBoxItemNames[0] = "C1TextBox";
          toolBoxItemNames[1] = "C1DropDownControl";
          toolBoxItemNames[2] = "C1DateEdit";
          toolBoxItemNames[3] = "C1DbNavigator";
          toolBoxItemNames[4] = "C1Label";
          toolBoxItemNames[5] = "C1NumericEdit";
          toolBoxItemNames[6] = "C1PictureBox";
          break;

        case "C1.Win.C1Preview.2.dll":
          toolBoxItemNames[0] = "C1PreviewOutlineView";
          toolBoxItemNames[1] = "C1PrintPreviewDialog";
          toolBoxItemNames[2] = "C1PrintPreviewControl";
          toolBoxItemNames[3] = "C1PreviewThumbnailView";
          toolBoxItemNames[4] = "C1PreviewTextSearchPanel";
          toolBoxItemNames[5] = "C1PreviewPane";
          break;

        case "C1.Win.C1PrintPreview.Classic.2.dll":
          toolBoxItemNames[0] = "C1PrintPreview";
          break;

        case "C1.Win.C1Report.2.dll":
          toolBoxItemNames[0] = "C1Report";
          break;

        case "C1.Win.C1Sizer.2.dll":
          toolBoxItemNames[0] = "C1Sizer";
          toolBoxItemNames[1] = "C1SizerLight";
          break;

        case "C1.Win.C1Spell.2.dll":
          toolBoxItemNames[0] = "C1Spell";
          break;

        case "C1.Win.C1Thesaurus.2.dll":
          toolBoxItemNames[0] = "C1Thesaurus";
          break;

        case "C1.Win.C1TrueDBGrid.2.dll":
          toolBoxItemNames[0] = "C1TrueDBDropdown";
          toolBoxItemNames[1] = "C1TrueDBGrid";
          break;

        case "C1.Web.C1Command.Classic.2.dll":
          toolBoxItemNames[0] = "C1WebMenu";
          toolBoxItemNames[1] = "C1WebToolBar";
          toolBoxItemNames[2] = "C1WebTopicBar";
          break;

        case "C1.Web.C1Flash.2.dll":
          toolBoxItemNames[0] = "C1WebFlash";
          break;

        case "C1.Web.C1PayPal.2.dll":
          toolBoxItemNames[0] = "C1AddToCart";
          toolBoxItemNames[1] = "C1CartCheckout";
          toolBoxItemNames[2] = "C1PurchaseItem";
          break;

        case "C1.Web.C1WebChart3D.2.dll":
          toolBoxItemNames[0] = "C1WebChart3D";
          break;

        case "C1.Web.C1WebChart.2.dll":
          toolBoxItemNames[0] = "C1WebChart";
          break;

        case "C1.Web.C1WebGrid.2.dll":
          toolBoxItemNames[0] = "C1WebGrid";
          toolBoxItemNames[1] = "AutoFormatSchemes";
          break;

        case "C1.Web.C1WebReport.2.dll":
          toolBoxItemNames[0] = "C1WebReport";
          break;

        case "C1.Web.Command.2.dll":
          toolBoxItemNames[0] = "C1WebMenu";
          toolBoxItemNames[1] = "C1WebTabStrip";
          toolBoxItemNames[2] = "C1WebToolBar";
          toolBoxItemNames[3] = "C1WebTopicBar";
          toolBoxItemNames[4] = "C1WebTreeView";
          break;

        case "C1.Web.Data.2.dll":
          toolBoxItemNames[0] = "C1WebDataSet";
          toolBoxItemNames[1] = "C1WebSchemaDef";
          break;

        case "C1.Web.Data.Express.2.dll":
          toolBoxItemNames[0] = "C1WebExpressConnection";
          toolBoxItemNames[1] = "C1WebExpressTable";
          break;

        // Fix for bug: 1562: SuperLabel and SuperToolTip missing from the C1 Studio 2007 Toolbox tab
        case "C1.Win.C1SuperTooltip.2.dll":
          toolBoxItemNames[0] = "C1SuperLabel";
          toolBoxItemNames[1] = "C1SuperTooltip";
          break;

        // Fix for bug: 1571: WebMaskedTextBox, WebDateEdit, WebNumericEdit, WebPercentEdit and WebCurrencyEdit missing from C1 Studio 2007 ASP.NET toolbox tab
        case "C1.Web.C1Input.2.dll":
          toolBoxItemNames[0] = "C1WebMaskEdit";
          toolBoxItemNames[1] = "C1WebDateEdit";
          toolBoxItemNames[2] = "C1WebNumericEdit";
          toolBoxItemNames[3] = "C1WebPercentEdit";
          toolBoxItemNames[4] = "C1WebCurrencyEdit";
          break;

        // Fix for bug: 1591: UpdateSplitter and WebSplitter missing from C1 Studio 2007 ASP.NET toolbox tab
        case "C1.Web.C1UpdateSplitter.2.dll":
          toolBoxItemNames[0] = "C1UpdateSplitter";
          break;

        case "C1.Web.C1WebSplitter.2.dll":
          toolBoxItemNames[0] = "C1WebSplitter";
          break;
      }

      return toolBoxItemNames;
    }

    /// <summary>
    /// Each path from args[2] onward is added as a .NET component item, so DTE reads it as an
    /// assembly and adds the components it holds to the tab.
    /// </summary>
    static void CreateTab(string name, string[] args)
    {
      // The ProgID fixes which DTE version is started. CreateInstance(type, true) also allows a
      // non-public constructor.
      Type type = Type.GetTypeFromProgID("VisualStudio.DTE.8.0");
      DTE dte = (DTE)Activator.CreateInstance(type, true);
      // GetTempFileName creates a file in the temp folder; only its base name is kept, and it
      // becomes the folder name for the project below.
      string temp = System.IO.Path.GetFileNameWithoutExtension(System.IO.Path.GetTempFileName());
      string path = string.Format("{0}{1}", System.IO.Path.GetTempPath(), temp);
      Solution2 sln = dte.Solution as Solution2;
      string projectTemplate = sln.GetProjectTemplate("WindowsApplication.zip", "CSharp");
      // A C# Windows application template is added as "dummyproj" in that temp folder. The
      // solution is later closed with saveFirst false, so the project is never saved.
      sln.AddFromTemplate(projectTemplate, path, "dummyproj", false);
      // The toolbox window is looked up by this GUID; its Object is cast to ToolBox.
      Window toolboxWindow = dte.Windows.Item("{B1E99781-AB81-11D0-B683-00AA00A3EE26}");
      ToolBox toolBox = (ToolBox)toolboxWindow.Object;
      ToolBoxTab c1Tab = null;
      int tabCount = toolBox.ToolBoxTabs.Count;
      // The tabs are indexed from 1 to Count.
      for (int i = 1; i <= tabCount; i++)
      {
        ToolBoxTab tab = toolBox.ToolBoxTabs.Item(i);
        if (tab.Name == name)
        {
          c1Tab = tab;
          break;
        }
      }
      // If no tab has that caption, a new one is added, so repeated installs reuse one tab.
      if (c1Tab == null)
      {
        c1Tab = toolBox.ToolBoxTabs.Add(name);
      }

      // The tab is activated before items are added to it.
      c1Tab.Activate();

      for (int i = 2; i < args.Length; i++)
      {
        c1Tab.ToolBoxItems.Add(name, args[i], vsToolBoxItemFormat.vsToolBoxItemFormatDotNETComponent);
      }
      dte.Solution.Close(false);
      // The solution is closed first, then the DTE wrapper is released.
      System.Runtime.InteropServices.Marshal.ReleaseComObject(dte);
    }

    /// <summary>
    /// Repeats CreateTab's DTE and project setup, then removes items only when the named tab
    /// already exists. When it does not, nothing is changed.
    /// </summary>
    static void DeleteTab(string name, string[] args)
    {
      Type type = Type.GetTypeFromProgID("VisualStudio.DTE.8.0");
      DTE dte = (DTE)Activator.CreateInstance(type, true);
      string temp = System.IO.Path.GetFileNameWithoutExtension(System.IO.Path.GetTempFileName());
      string path = string.Format("{0}{1}", System.IO.Path.GetTempPath(), temp);
      Solution2 sln = dte.Solution as Solution2;
      string projectTemplate = sln.GetProjectTemplate("WindowsApplication.zip", "CSharp");
      sln.AddFromTemplate(projectTemplate, path, "dummyproj", false);
      Window toolboxWindow = dte.Windows.Item("{B1E99781-AB81-11D0-B683-00AA00A3EE26}");
      ToolBox toolBox = (ToolBox)toolboxWindow.Object;
      ToolBoxTab c1Tab = null;
      int tabCount = toolBox.ToolBoxTabs.Count;
      // The tabs are indexed from 1 to Count.
      for (int i = 1; i <= tabCount; i++)
      {
        ToolBoxTab tab = toolBox.ToolBoxTabs.Item(i);
        if (tab.Name == name)
        {
          c1Tab = tab;
          break;
        }
      }

      if (c1Tab != null)
      {
        c1Tab.Activate();
        string[] itemNames = new string[7];
        int dllNameIndex = 0;
        string dllName;
        for (int i = 2; i < args.Length; i++)
        {
          // LastIndexOf returns -1 when there is no backslash, so the +1 start becomes 0 and the
          // whole argument is used. For "C:\lib\C1.Win.C1Sizer.2.dll", the start falls just after
          // the last backslash and gives "C1.Win.C1Sizer.2.dll".
          dllNameIndex = args[i].LastIndexOf("\\");
          dllNameIndex++;
          dllName = args[i].Substring(dllNameIndex);
          itemNames = C1ToolboxNames(dllName);
          // Any exception thrown for one assembly is swallowed here, so the loop goes on to the
          // next argument.
          try
          {
            for (int j = 0; j < itemNames.Length; j++)
            {
              RemoveToolboxItem(c1Tab, itemNames[j]);
            }

            // After each assembly, the tab is deleted when exactly one item is left in it.
            if (c1Tab.ToolBoxItems.Count == 1)
              c1Tab.Delete();
          }
          catch (Exception)
          {
          }
        }
      }
      dte.Solution.Close(false);
      System.Runtime.InteropServices.Marshal.ReleaseComObject(dte);
    }

    /// <summary>
    /// Installs this object as the thread's filter. The previous filter and the HRESULT are both
    /// discarded.
    /// </summary>
    void Register()
    {
      IOleMessageFilter oldFilter;
      Program.CoRegisterMessageFilter(this, out oldFilter);
    }
    /// <summary>
    /// Passing null removes the current filter for the thread.
    /// </summary>
    void Revoke()
    {
      IOleMessageFilter oldFilter;
      Program.CoRegisterMessageFilter(null, out oldFilter);
    }

    #region IOleMessageFilter Members

    /// <summary>
    /// Returning 0 (SERVERCALL_ISHANDLED) accepts every incoming call.
    /// </summary>
    public int HandleInComingCall(int dwCallType, IntPtr hTaskCaller, int dwTickCount, IntPtr lpInterfaceInfo)
    {
      return 0;
    }

    /// <summary>
    /// The callee thread rejected the call. Only the retry-later case is retried. Any other reject
    /// type cancels the call.
    /// </summary>
    public int RetryRejectedCall(IntPtr hTaskCallee, int dwTickCount, int dwRejectType)
    {
      if (dwRejectType == 2)
      {
        // flag = SERVERCALL_RETRYLATER.
        // Retry the thread call immediately if return >= 0 & 
        //  <100.
        return 50;
      }
      // Too busy; cancel call.
      return -1;
    }

    /// <summary>
    /// Called while a reply is outstanding and a window message arrives.
    /// </summary>
    public int MessagePending(IntPtr hTaskCallee, int dwTickCount, int dwPendingType)
    {
      //Return the flag PENDINGMSG_WAITDEFPROCESS.
      return 2;
    }
    #endregion
  }
}
