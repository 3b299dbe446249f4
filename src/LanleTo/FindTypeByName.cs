using System;
using System.Threading;
using System.Reflection;
using System.Collections;

namespace LanleTo
{	
	#region Helper class: FindTypeByName
	//-------------------------------------------------------------------------------
	public class FindTypeByName
	{
		// top-level entry point
		public static Type Find(string typeName)
		{
			Type	t;

			// try first in any currently loaded assemblies
			if ((t = Type.GetType(typeName, false)) != null)
				return (t);

			// try in Domain assemblies
			foreach (Assembly a in Thread.GetDomain().GetAssemblies())
			{
				if ((t = a.GetType(typeName, false)) != null)
					return (t);
			}

			// now try the referenced assemblies of the calling (class library) assembly
			Assembly calling = Assembly.GetExecutingAssembly();
			if (calling == null)
				return (null);

			return (FindInReferencedAssemblies(typeName, calling));
		}

		// search for typeName in the referenced assemblies of parent
		// this routine is reentrant
		private static Type FindInReferencedAssemblies(string typeName, Assembly parent)
		{
			AssemblyName[]	aNames;
			Assembly[]		assys;
			ArrayList		loaded = new ArrayList();
			string			strName;
			Assembly		mod = null;
			bool			bFound;
			Type			t = null;

			// Assemblies are matched by full name. Any reference not yet loaded is loaded here,
			// which adds it to the domain for later searches.
			aNames = parent.GetReferencedAssemblies();
			assys = Thread.GetDomain().GetAssemblies();

			// check already-loaded assemblies
			for (int i = 0; i < aNames.Length; i++)
			{
				strName = aNames[i].FullName;
				bFound = false;
				for (int j = 0; j < assys.Length; j++)
				{
					if (strName == assys[j].FullName)
					{
						bFound = true;
						break;
					}
				}

				// not found in already-loaded ones
				if (!bFound)
				{
					// load it and save it to search later
					mod = Assembly.Load(aNames[i]);
					loaded.Add(mod);

					// not found among already-loaded
					if ((t = mod.GetType(typeName, false)) != null)
						return (t);
				}
			}

			// search recursively down the loaded stack
			for (int i = 0; i < loaded.Count; i++)
			{
				t = FindInReferencedAssemblies(typeName, (Assembly) loaded[i]);
				if (t != null)
					return t;
			}

			// not found anywhere
			return (null);
		}
	}
	//-------------------------------------------------------------------------------
	#endregion Helper class: FindTypeByName
}
