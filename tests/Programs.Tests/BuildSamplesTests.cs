/*
 * Tests run buildSamples.exe in a fresh folder holding two projects, Demo2005 and Old, against a
 * registry folder that points the Visual Studio 8.0 install directory at BuildTools. The marker
 * project touches a file for each target it runs, so the test can see that a target actually ran,
 * and SdkProject gives a real compile. Run checks the exit code and returns the output. WaitFor
 * polls for the files the builds leave behind. Skips reaches the private configOpts type by
 * reflection to test its target filter on its own.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using Xunit;

public class BuildSamplesTests
{
	// A project whose targets leave a file behind, so a real build can be seen.
	const string MarkerProject = "<Project>" +
		"<Target Name=\"Build\"><Touch Files=\"built-$(Configuration).txt\" AlwaysCreate=\"true\"/></Target>" +
		"<Target Name=\"Rebuild\"><Touch Files=\"rebuilt-$(Configuration).txt\" AlwaysCreate=\"true\"/></Target>" +
		"<Target Name=\"Clean\"><Touch Files=\"cleaned.txt\" AlwaysCreate=\"true\"/></Target></Project>";

	// A real SDK-style project; it takes the packages the main build takes, so restores offline.
	const string SdkProject = "<Project Sdk=\"Microsoft.NET.Sdk\"><PropertyGroup><TargetFramework>net48</TargetFramework></PropertyGroup>" +
		"<ItemGroup><PackageReference Include=\"Microsoft.NETFramework.ReferenceAssemblies.net48\" Version=\"1.0.3\" /></ItemGroup></Project>";

	/// <summary>
	/// Both folders are instance fields, and xunit makes a new instance for each test, so every
	/// test starts from empty folders.
	/// </summary>
	readonly string dir = ProgramRun.NewFolder();
	readonly string registry = ProgramRun.NewFolder();

	public BuildSamplesTests()
	{
		Directory.CreateDirectory(Path.Combine(dir, "Demo2005"));
		Directory.CreateDirectory(Path.Combine(dir, "Old"));
		File.WriteAllText(Path.Combine(dir, "Demo2005", "Demo2005.proj"), MarkerProject);
		File.WriteAllText(Path.Combine(dir, "Old", "Old.proj"), MarkerProject);
		File.WriteAllText(Path.Combine(dir, "Demo2005", "Demo2005.sln"), "");
		// The trailing separator matters: the expected IDE path is this directory followed
		// directly by devenv.exe.
		ProgramRun.SetMachineValue(registry, @"SOFTWARE\Microsoft\VisualStudio\8.0", "InstallDir", Path.Combine(ProgramRun.Out, "BuildTools") + "/");
	}

	string Run(string args)
	{
		int exitCode;
		string output = ProgramRun.Run("buildSamples/buildSamples.exe", args, dir, registry, out exitCode);
		// The output is the failure message, so a failing command shows what the program printed.
		Assert.True(exitCode == 0, output);
		return output;
	}

	static void WaitFor(string file, bool exists = true)
	{
		// Up to 600 polls of 100 ms, about a minute, before the final assertion reports the file.
		for (int i = 0; i < 600 && File.Exists(file) != exists; i++)
			Thread.Sleep(100);
		Assert.True(File.Exists(file) == exists, file);
	}

	[Fact]
	public void BuildsEachConfigurationOfThe2005ProjectsThroughMSBuildAndCleansDebug()
	{
		// The SDK project sits beside the marker project, and its assemblies are expected under
		// bin/<configuration>/net48.
		File.WriteAllText(Path.Combine(dir, "Demo2005", "Demo2005.csproj"), SdkProject);
		Run("debug release");
		string debug = Path.Combine(dir, "Demo2005", "bin", "Debug", "net48", "Demo2005.dll");
		WaitFor(debug);
		WaitFor(Path.Combine(dir, "Demo2005", "bin", "Release", "net48", "Demo2005.dll"));
		// Old is expected to be left unbuilt by this run.
		Assert.False(File.Exists(Path.Combine(dir, "Old", "built-Debug.txt")));
		Run("clean");	// no configuration: Debug, the folder that debug built
		WaitFor(debug, false);
	}

	[Fact]
	public void EachOptionBuildsItsCommand()
	{
		// target=* with no configuration is expected to print nothing at all.
		Assert.Equal("", Run("target=*"));	// no configuration: nothing is built
		Assert.Contains("Demo2005.proj\" /t:clean" + Environment.NewLine, Run("clean"));
		// An upper-case CLEAN together with a configuration is expected to turn into a rebuild,
		// with the configuration lower-cased to "named"; target=* brings Old in as well.
		string rebuild = Run("CLEAN Named target=*");
		Assert.Contains("Demo2005.proj\" /t:rebuild /p:configuration=named /noconlog /nologo", rebuild);
		Assert.Contains("Old.proj\" /t:rebuild /p:configuration=named", rebuild);
		string solution = Run("solution debug");
		// The solution option is expected to build the .sln in place of the project files.
		Assert.Contains("msbuild.exe \".\\/Demo2005/Demo2005.sln\" /t:build /p:configuration=debug", solution);
		Assert.DoesNotContain(".proj", solution);
		// On this runtime (v4) migrate becomes an upgrade through the IDE found in the registry.
		string upgrade = Run("migrate");
		Assert.Contains(Path.Combine(ProgramRun.Out, "BuildTools") + "/devenv.exe \".\\/Demo2005/Demo2005.proj\" /upgrade", upgrade);
		Assert.Contains("nothing to convert", upgrade);
		WaitFor(Path.Combine(dir, "Demo2005", "cleaned.txt"));
		// rebuilt-named.txt shows the rebuild target ran with the configuration "named".
		WaitFor(Path.Combine(dir, "Old", "rebuilt-named.txt"));
	}

	[Fact]
	public void AVersionArgumentTakesTheIdeOfThatVersionFromTheRegistry()
	{
		// A second IDE folder registered under 7.0, so the output shows which version's install
		// directory was taken.
		string vs70 = ProgramRun.NewFolder();
		File.Copy(Path.Combine(ProgramRun.Out, "BuildTools", "devenv.exe"), Path.Combine(vs70, "devenv.exe"));
		ProgramRun.SetMachineValue(registry, @"SOFTWARE\Microsoft\VisualStudio\7.0", "InstallDir", vs70 + "/");
		Assert.Contains(vs70 + "/devenv.exe \".\\/Demo2005/Demo2005.proj\" /upgrade", Run("7.0 upgrade"));
	}

	// configOpts.norunTarget, with the target list that Main would set.
	static bool Skips(string targets, string name, bool isDirectory)
	{
		// The static targs field is set to null before each call, so state left by an earlier
		// Skips call does not carry into this one.
		Type opts = Assembly.LoadFrom(Path.Combine(ProgramRun.Out, "buildSamples", "buildSamples.exe")).GetType("buildSamples.BuildSamples").GetNestedType("configOpts", BindingFlags.NonPublic);
		opts.GetField("targs", BindingFlags.NonPublic | BindingFlags.Static).SetValue(null, null);
		object o = Activator.CreateInstance(opts, true);
		opts.GetProperty("defTarget").SetValue(o, targets);
		return (bool)opts.GetMethod("norunTarget").Invoke(o, new object[] { name, isDirectory });
	}

	[Fact]
	public void TargetFilterRules()
	{
		// A "+" entry keeps only names that contain its text.
		Assert.False(Skips("+2005", @".\a\Demo2005.csproj", false));
		Assert.True(Skips("+2005", @".\a\Demo.csproj", false));
		// A bare entry acts like "+".
		Assert.True(Skips("2005", @".\a\Demo.csproj", false));
		Assert.True(Skips("-2005", @".\a\Demo2005.csproj", false));
		Assert.False(Skips("-2005", @".\2005\Demo.csproj", true));	// file entries leave directories alone
		// "~" makes the entry apply to directories, and it then leaves files alone.
		Assert.True(Skips("~-2005", @".\2005", true));
		Assert.False(Skips("~-2005", @".\2005\Demo.csproj", false));
		Assert.True(Skips("+demo2005", @".\Demo2005.csproj", false));	// case-sensitive
		// Several entries: the first that rejects a name decides.
		Assert.True(Skips("+Demo;-Old", @".\Demo\Old.csproj", false));
		Assert.False(Skips("+Demo;-Old", @".\Demo\New.csproj", false));
		// With no target list, nothing is skipped.
		Assert.False(Skips(null, @".\x.csproj", false));
	}
}
