/*
 * Checks InstallToolboxControls in two ways. Run under mono with a private registry folder, it
 * prints nothing and exits 0 until the key SOFTWARE\Microsoft\VSA\8.0 exists. Read by reflection,
 * its private static C1ToolboxNames maps an exact assembly file name to a fixed array of names.
 */
using System;
using System.IO;
using System.Reflection;
using Xunit;

public class InstallToolboxControlsTests
{
	[Fact]
	public void RunsOnlyWhereTheVsaKeyExists()
	{
		string registry = ProgramRun.NewFolder();
		int exitCode;
		string output = ProgramRun.Run("InstallToolboxControls/InstallToolboxControls.exe", "-Install -Net C1.Win.C1Chart.2.dll", registry, registry, out exitCode);
		Assert.Equal(0, exitCode);
		Assert.Equal("", output);
		// With the key it goes on to register its COM message filter, which needs ole32.dll.
		ProgramRun.SetMachineValue(registry, @"SOFTWARE\Microsoft\VSA\8.0", null, null);
		output = ProgramRun.Run("InstallToolboxControls/InstallToolboxControls.exe", "-Install -Net C1.Win.C1Chart.2.dll", registry, registry, out exitCode);
		Assert.Contains("DllNotFoundException: ole32.dll", output);
	}

	static string[] ToolboxNames(string dll)
	{
		// The program is loaded as a file from ProgramRun.Out, so the private method is called
		// without running the program.
		Type program = Assembly.LoadFrom(Path.Combine(ProgramRun.Out, "InstallToolboxControls", "InstallToolboxControls.exe")).GetType("InstallToolboxControls.Program");
		return (string[])program.GetMethod("C1ToolboxNames", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, new object[] { dll });
	}

	[Fact]
	public void ToolboxNamesOfAnAssemblyFile()
	{
		Assert.Equal(new string[] { "C1WebMaskEdit", "C1WebDateEdit", "C1WebNumericEdit", "C1WebPercentEdit", "C1WebCurrencyEdit", null, null },
			ToolboxNames("C1.Web.C1Input.2.dll"));
		Assert.Equal(7, ToolboxNames("C1.Data.2.dll").Length);
		Assert.Equal("C1SchemaRef", ToolboxNames("C1.Data.2.dll")[6]);
		// The match is exact: another case, a path or an unknown file gives no names.
		Assert.All(ToolboxNames("c1.web.c1input.2.dll"), Assert.Null);
		Assert.All(ToolboxNames(@"C:\x\C1.Web.C1Input.2.dll"), Assert.Null);
		Assert.All(ToolboxNames("Other.dll"), Assert.Null);
	}
}
