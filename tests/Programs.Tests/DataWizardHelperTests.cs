/*
 * Runs C1DataWizardHelper under mono in a new empty folder. The exact command, given a name and a
 * target folder, writes a loadable assembly of that name; any other argument line still exits 0
 * but writes nothing.
 */
using System;
using System.IO;
using System.Reflection;
using Xunit;

public class DataWizardHelperTests
{
	[Fact]
	public void WritesTheDataObjectsAssembly()
	{
		string dir = ProgramRun.NewFolder();
		int exitCode;
		ProgramRun.Run("C1DataWizardHelper/C1DataWizardHelper.exe", "CREATE_DATAOBJECTS_ASSEMBLY WizardObjects \"" + dir + "\"", dir, dir, out exitCode);
		Assert.Equal(0, exitCode);
		Assembly written = Assembly.LoadFile(Path.Combine(dir, "WizardObjects.dll"));
		Assert.Equal("WizardObjects", written.GetName().Name);
		Assert.True(written.GetType("C1DataObjectsAssemblyManager", true).IsPublic);
	}

	/// <summary>
	/// The cases are: no arguments, the command without its folder argument, the command in lower
	/// case, and an unknown command.
	/// </summary>
	[Theory]
	[InlineData("")]
	[InlineData("CREATE_DATAOBJECTS_ASSEMBLY Only")]
	[InlineData("create_dataobjects_assembly Other .")]
	[InlineData("OTHER_COMMAND Other .")]
	public void AnythingElseWritesNothing(string args)
	{
		string dir = ProgramRun.NewFolder();
		int exitCode;
		ProgramRun.Run("C1DataWizardHelper/C1DataWizardHelper.exe", args, dir, dir, out exitCode);
		Assert.Equal(0, exitCode);
		Assert.Empty(Directory.GetFileSystemEntries(dir));
	}
}
