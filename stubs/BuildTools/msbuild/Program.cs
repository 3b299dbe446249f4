// Stand-in for Visual Studio's msbuild.exe, the build program buildSamples starts: it hands the
// project, target and configuration to the machine's real MSBuild (`dotnet msbuild`).
using System;
using System.Diagnostics;
using System.Linq;

namespace BuildTools
{
	static class MSBuild
	{
		static int Main(string[] args)
		{
			// buildSamples passes Windows paths (".\dir\x.proj"); switches pass on as they are.
			string arguments = "msbuild " + string.Join(" ", args.Select(a =>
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
