using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;

// Runs a built program of the project under mono, in its own folder and with its own Mono
// registry (MONO_REGISTRY_PATH), the way a user runs it from the README.
static class ProgramRun
{
	public static readonly string Out = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(typeof(ProgramRun).Assembly.Location), ".."));

	public static string NewFolder()
	{
		string dir = Path.Combine(Path.GetTempPath(), "programs-tests-" + Guid.NewGuid().ToString("N"));
		Directory.CreateDirectory(dir);
		return dir;
	}

	// Writes a string value into the registry folder as Mono keeps HKEY_LOCAL_MACHINE.
	public static void SetMachineValue(string registry, string key, string name, string value)
	{
		string dir = Path.Combine(registry, "LocalMachine", key.ToLowerInvariant().Replace('\\', '/'));
		Directory.CreateDirectory(dir);
		if (name != null)
			File.WriteAllText(Path.Combine(dir, "values.xml"),
				"<values><value name=\"" + name + "\" type=\"string\">" + value + "</value></values>");
	}

	public static string Run(string exe, string args, string dir, string registry, out int exitCode)
	{
		ProcessStartInfo info = new ProcessStartInfo("mono", "\"" + Path.Combine(Out, exe) + "\" " + args);
		info.WorkingDirectory = dir;
		info.UseShellExecute = false;
		info.RedirectStandardOutput = true;
		info.RedirectStandardError = true;
		info.EnvironmentVariables["MONO_IOMAP"] = "all";
		info.EnvironmentVariables["MONO_REGISTRY_PATH"] = registry;
		info.EnvironmentVariables["PATH"] = Path.Combine(Out, "BuildTools") + Path.PathSeparator + Environment.GetEnvironmentVariable("PATH");
		using (Process p = Process.Start(info))
		{
			string output = p.StandardOutput.ReadToEnd() + p.StandardError.ReadToEnd();
			p.WaitForExit();
			exitCode = p.ExitCode;
			return output;
		}
	}
}
