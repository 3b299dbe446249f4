/*
 * Emits a DLL named after the second argument, holding one empty public class called
 * C1DataObjectsAssemblyManager, and saves it to the directory in the third argument; any other
 * command does nothing.
 */
using System;
using System.Reflection;
using System.Threading;
using System.Reflection.Emit;
using System.Windows.Forms;
using System.ComponentModel.Design;

namespace C1DataWizardHelper
{
	internal class WizardHelper
	{
		[STAThread]
		static void Main(string[] args)
		{
			if(args == null || args.Length == 0)
				return;

			if(args[0] == "CREATE_DATAOBJECTS_ASSEMBLY")
			{
				// Needs both the assembly name and the output directory; with fewer arguments it
				// exits silently.
				if(args.Length < 3)
					return;

				AssemblyName name = new AssemblyName();
				name.Name = args[1];

				string newAssemblyDirectory = args[2];
				string assemblyFileName = name.Name + ".dll";

				// Save-only access, so Save writes, for example, "Foo.dll" into args[2] when
				// args[1] is "Foo".
				AssemblyBuilder assembly = Thread.GetDomain().DefineDynamicAssembly(name, AssemblyBuilderAccess.Save, newAssemblyDirectory);
				ModuleBuilder dataClientBuilder = assembly.DefineDynamicModule(name.Name, assemblyFileName);
				TypeBuilder managerType = dataClientBuilder.DefineType("C1DataObjectsAssemblyManager", TypeAttributes.Public);
				managerType.CreateType();
				assembly.Save(assemblyFileName);
			}
		}
	}
}
