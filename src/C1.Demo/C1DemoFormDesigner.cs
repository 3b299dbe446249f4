/*
 * Adds an "Update Zip..." designer verb that packs the document open in the IDE into a zip beside
 * it and adds that zip to the project. UpdateZip drives the IDE's automation object entirely by
 * late binding. Each InvokeMember call reads a property or calls a method by name on the result of
 * an earlier call, walking from the active document to its project item and on to the containing
 * project. The zip is written and closed first, and only then is it added to the project and its
 * BuildAction set. The three attributes at the end carry product, feature and instruction text.
 */
using System;
using C1.C1Zip;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.ComponentModel.Design;
using System.Windows.Forms.Design;

namespace C1.Demo
{
	public class C1DemoFormDesigner : DocumentDesigner
	{
		public override DesignerVerbCollection Verbs
		{
			get
			{
				// A copy, since base.Verbs is one collection kept for every read.
				DesignerVerbCollection verbs = new DesignerVerbCollection();
				verbs.AddRange(base.Verbs);
				verbs.Add(new DesignerVerb("Update Zip...", new EventHandler(UpdateZip)));
				return verbs;
			}
		}
		private void UpdateZip(object sender, EventArgs e)
		{
			// These Type objects are used only to issue InvokeMember calls, and each call resolves
			// its member by name on the target object passed to it.
			Type dteObjectType = Type.GetTypeFromCLSID(new Guid("{04A72314-32E9-48E2-9B87-A63603454F3E}"));
			Type projectItemType = Type.GetTypeFromCLSID(new Guid("{63EB5C39-CA8F-498E-9A66-6DD4A27AC95B}"));
			Type projectItemsType = Type.GetTypeFromCLSID(new Guid("{866311E6-C887-4143-9833-645F5B93F6F1}"));
			Type documentType = Type.GetTypeFromCLSID(new Guid("{0B48100A-473E-433C-AB8F-66B9739AB620}"));
			Type projectType = Type.GetTypeFromCLSID(new Guid("{8E2F1269-185E-43C7-8899-950AD2769CCF}"));
			Type propertiesType = Type.GetTypeFromCLSID(new Guid("{4CC8CCF5-A926-4646-B17F-B4940CAED472}"));
			Type propertyType = Type.GetTypeFromCLSID(new Guid("{7B988E06-2581-485E-9322-04881E0600D0}"));

			// Get reference to DTE from Visual Studio
			object dte = Marshal.GetActiveObject("VisualStudio.DTE.8.0");

			// Get reference to the active document from the DTE
			object activeDocument = dteObjectType.InvokeMember(
				"ActiveDocument",
				BindingFlags.GetProperty,
				null,
				dte,
				null);

			object projectItem = projectItemType.InvokeMember(
				"ProjectItem",
				BindingFlags.GetProperty,
				null,
				activeDocument,
				null);

			object doc = documentType.InvokeMember(
				"Document",
				BindingFlags.GetProperty,
				null,
				projectItem,
				null);

			string fileName = projectItemType.InvokeMember(
				"FullName",
				BindingFlags.GetProperty,
				null,
				doc,
				null).ToString();

			string shortName = projectItemType.InvokeMember(
				"Name",
				BindingFlags.GetProperty,
				null,
				doc,
				null).ToString();

			string itemPath = projectItemType.InvokeMember(
				"Path",
				BindingFlags.GetProperty,
				null,
				doc,
				null).ToString();

			// Drops the last three characters before appending ".zip", so "Form1.cs" gives
			// "Form1.zip" in the same folder. The short name used as the message box caption gets
			// the same treatment.
			string zipfile = fileName.Substring(0, fileName.Length - 3) + ".zip";
			shortName = shortName.Substring(0, shortName.Length - 3) + ".zip";

			C1.C1Zip.C1ZipFile zip = new C1.C1Zip.C1ZipFile();
			zip.Create(zipfile);

			// Errors while writing the zip are not caught here. The finally block still closes the
			// file before the exception leaves the method.
			try
			{
				// Embed active file.

				zip.Entries.Add(fileName);

				// Embed associated files.

				object projectItems = documentType.InvokeMember(
					"ProjectItems",
					BindingFlags.GetProperty,
					null,
					projectItem, 
					null);
				int count = (int)projectType.InvokeMember(
					"Count",
					BindingFlags.GetProperty,
					null,
					projectItems, 
					null);

				// The project item collection is indexed from 1, so the loop runs from 1 to count.
				// Each child item is read from the document's folder by joining Path and Name.
				for (int n = 1; n <= count; n++)
				{
					object item = projectType.InvokeMember(
						"Item",
						BindingFlags.InvokeMethod,
						null,
						projectItems,
						new object[] { n });
				
					string name = documentType.InvokeMember(
						"Name",
						BindingFlags.GetProperty,
						null,
						item, 
						null).ToString();

					zip.Entries.Add(itemPath + name);
				}
			}
			finally
			{
				zip.Close();
			}

			// From here on, any failure in adding the zip to the project or setting its property
			// is shown in a message box captioned with the zip's short name instead of
			// propagating.
			try
			{
				object project = documentType.InvokeMember(
					"ContainingProject",
					BindingFlags.GetProperty,
					null, 
					projectItem, 
					null);

				object itemsAtRoot = projectItemsType.InvokeMember(
					"ProjectItems",
					BindingFlags.GetProperty,
					null,
					project,
					null);

				// AddFromFile is called on the project's root item collection, so the zip is
				// listed at the project root.
				object newZipItem = projectType.InvokeMember(
					"AddFromFile",
					BindingFlags.InvokeMethod,
					null,
					itemsAtRoot, 
					new object[] { zipfile });

				object props = documentType.InvokeMember(
					"Properties",
					BindingFlags.GetProperty,
					null,
					newZipItem, 
					null);
				object buildActionProp = propertiesType.InvokeMember(
					"Item",
					BindingFlags.InvokeMethod,
					null,
					props,
					new object[] { "BuildAction" });
				propertyType.InvokeMember(
					"Value",
					BindingFlags.PutDispProperty,
					null,
					buildActionProp,
					new object[] { 3 });

				MessageBox.Show("Zip file updated successfully.", shortName);
			}
			catch (Exception x)
			{
				MessageBox.Show(x.Message, shortName);
			}
		}
	}
}
namespace C1.Demo
{
	using System;

	/// <summary>
	/// Each of these attributes passes its text to DescriptionAttribute, so the text is read back
	/// through Description. Product and Feature apply to classes, while Instructions applies to
	/// classes and methods.
	/// </summary>
	[AttributeUsage(AttributeTargets.Class)]
	public class ProductAttribute : System.ComponentModel.DescriptionAttribute
	{
		public ProductAttribute(string name) : base(name)
		{
		}
	}   
	[AttributeUsage(AttributeTargets.Class)]
	public class FeatureAttribute : System.ComponentModel.DescriptionAttribute
	{
		public FeatureAttribute(string name) : base(name)
		{
		}
	}   
	[AttributeUsage(AttributeTargets.Class | AttributeTargets.Method)]
	public class InstructionsAttribute : System.ComponentModel.DescriptionAttribute
	{
		public InstructionsAttribute(string name) : base(name)
		{
		}
	}   
}
