// Stand-in for Visual Studio's IDE program devenv.exe. On Mono buildSamples reaches it only to
// migrate or upgrade a project (/migratesettings, /upgrade); there is no IDE here to convert an
// old project, and an SDK-style project has nothing to convert.
using System;
using System.IO;
using System.Xml.Linq;

namespace BuildTools
{
	static class DevEnv
	{
		static int Main(string[] args)
		{
			if (args.Length < 2 || (args[1] != "/upgrade" && args[1] != "/migratesettings"))
			{
				Console.WriteLine("devenv: only /upgrade and /migratesettings are served here");
				return 1;
			}
			string project = args[0].Replace('\\', '/');
			XElement root = project.EndsWith(".sln", StringComparison.OrdinalIgnoreCase) ? null : XDocument.Load(project).Root;
			if (root == null || root.Attribute("Sdk") != null || root.Name.NamespaceName.Length == 0)
			{
				Console.WriteLine("devenv: {0} is an SDK-style project or a solution; nothing to convert", project);
				return 0;
			}
			Console.WriteLine("devenv: {0} needs Visual Studio to convert", project);
			return 1;
		}
	}
}
