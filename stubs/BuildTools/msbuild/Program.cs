// Stand-in for Visual Studio's msbuild.exe, the build program buildSamples starts: it hands the
// project, target and configuration to the machine's real MSBuild (`dotnet msbuild`), which
// restores an SDK-style project's packages first, so that it builds in a fresh folder.
using System;
using System.Diagnostics;
using System.Linq;

namespace BuildTools
{
	static class MSBuild
	{
		static int Main(string[] args)
		{
			// Visual Studio's takes configuration names regardless of case, MSBuild as spelled: debug
			// builds into the same Debug folder that a clean without configuration empties.
			foreach (string name in new[] { "Debug", "Release" })
				args = args.Select(a => a.Equals("/p:configuration=" + name, StringComparison.OrdinalIgnoreCase) ? "/p:configuration=" + name : a).ToArray();
			// buildSamples passes Windows paths (".\dir\x.proj"); switches pass on as they are.
			string arguments = "msbuild -restore " + string.Join(" ", args.Select(a =>
				"\"" + (a.StartsWith("/") ? a : a.Replace('\\', '/')) + "\""));
			ProcessStartInfo info = new ProcessStartInfo("dotnet", arguments);
			info.UseShellExecute = false;
			using (Process p = Process.Start(info))
			{
				p.WaitForExit();
				return p.ExitCode;
			}
		}
	}
}
