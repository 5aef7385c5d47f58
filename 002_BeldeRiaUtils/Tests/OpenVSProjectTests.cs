/*
 * Tests OpenVSProject end to end by building Mono's file-based registry under a temporary root for
 * each test, then running the built program under mono with MONO_REGISTRY_PATH and HOME pointed
 * into that root. Each test writes InstallDir values with Register before calling Run, since the
 * child process reads the registry when it starts. It then checks the combined output for the line
 * printed by the IDE that was started. Dispose deletes the root, so no registry state carries over
 * to the next test.
 */
using System.Diagnostics;
using Xunit;

/// <summary>
/// Runs OpenVSProject under Mono, whose registry is files: LocalMachine under MONO_REGISTRY_PATH,
/// CurrentUser under $HOME/.mono/registry. The IDE is the stand-in in stubs/devenv, which prints
/// "NAME opens FILE".
/// </summary>
public class OpenVSProjectTests : IDisposable
{
	static readonly string Repo = FindRepo();
	static readonly string Program = Path.Combine(Repo, "002_BeldeRiaUtils", "src", "bin", "OpenVSProject.exe");
	static readonly string Ide = Path.Combine(Repo, "stubs", "devenv", "bin");
	readonly string root = Directory.CreateTempSubdirectory("openvs").FullName;

	static string FindRepo()
	{
		var dir = AppContext.BaseDirectory;
		while (!Directory.Exists(Path.Combine(dir, "002_BeldeRiaUtils"))) dir = Path.GetDirectoryName(dir);
		return dir;
	}

	public void Dispose() => Directory.Delete(root, true);

	/// <summary>Sets InstallDir of a LocalMachine or CurrentUser key, as Mono keeps it.</summary>
	void Register(string hive, string key, string installDir)
	{
		// For LocalMachine and software\BeldeRia this gives
		// ROOT/machine/LocalMachine/software/belderia. A CurrentUser key goes under
		// ROOT/home/.mono/registry/CurrentUser, which matches the HOME that Run sets.
		var dir = Path.Combine(root, hive == "LocalMachine" ? "machine" : "home/.mono/registry", hive, key.ToLower().Replace('\\', '/'));
		Directory.CreateDirectory(dir);
		File.WriteAllText(Path.Combine(dir, "values.xml"),
			$"<values><value name=\"InstallDir\" type=\"string\">{installDir}</value></values>");
	}

	/// <summary>Runs the program; its output includes that of the IDE it starts.</summary>
	string Run(string vsver, string project, string monoOptions = "")
	{
		var info = new ProcessStartInfo("mono", $"{monoOptions} {Program} {vsver} {project}")
		{
			RedirectStandardOutput = true,
			RedirectStandardError = true,
		};
		info.Environment["MONO_REGISTRY_PATH"] = Path.Combine(root, "machine");
		info.Environment["HOME"] = Path.Combine(root, "home");
		using var process = Process.Start(info);
		// Both streams are read asynchronously before waiting, so a full pipe cannot block the
		// child while the test waits for it to exit.
		var error = process.StandardError.ReadToEndAsync();
		var output = process.StandardOutput.ReadToEndAsync();
		// Kills the process after 60 seconds so a message box that stays open cannot stall the
		// test run.
		if (!process.WaitForExit(60000)) process.Kill();
		output.Wait(60000);
		return output.Result + error.Result;
	}

	[Fact]
	public void Net11OpensTheVBSolutionIn71()
	{
		Register("LocalMachine", @"software\microsoft\VisualStudio\7.1", Ide);
		Register("LocalMachine", @"Software\BeldeRia", "/opt/BeldeRia");
		Assert.Contains("devenv.exe opens /opt/BeldeRia/Samples/VB/Menu_vb.sln", Run("net11", "Menu_vb.vbproj"));
	}

	[Fact]
	public void Net20PrefersTheFullEdition()
	{
		// Only the 8.0 key points at the IDE folder, so a devenv.exe line proves 8.0 was chosen.
		// With no BeldeRia key registered, the solution has no path prefix.
		Register("LocalMachine", @"software\microsoft\VisualStudio\7.1", "/nowhere");
		Register("LocalMachine", @"software\microsoft\VisualStudio\8.0", Ide);
		Register("LocalMachine", @"software\microsoft\VWDExpress\8.0", "/nowhere");
		Assert.Contains("devenv.exe opens Menu.sln", Run("net20", "Menu.csproj"));
	}

	[Fact]
	public void Net20FallsBackToWebDeveloperExpress()
	{
		Register("LocalMachine", @"software\microsoft\VWDExpress\8.0", Ide);
		Assert.Contains("VWDExpress.exe opens Menu.sln", Run("net20", "Menu.csproj"));
	}

	[Theory]
	[InlineData("Menu.csproj", "CS/Menu.sln")]
	[InlineData("MENU_VB.csproj", "VB/MENU_VB.sln")]
	[InlineData("Menu.vbproj", "VB/Menu.sln")]
	public void ProjectGoesToItsLanguageFolder(string project, string solution)
	{
		Register("LocalMachine", @"software\microsoft\VisualStudio\8.0", Ide);
		Register("LocalMachine", @"software\BeldeRia", "/opt/BeldeRia");
		Assert.Contains("devenv.exe opens /opt/BeldeRia/Samples/" + solution, Run("net20", project));
	}

	[Fact]
	public void CurrentUsersInstallDirWins()
	{
		Register("LocalMachine", @"software\microsoft\VisualStudio\8.0", Ide);
		Register("LocalMachine", @"software\BeldeRia", "/opt/machine");
		Register("CurrentUser", @"software\BeldeRia", "/home/user/BeldeRia");
		Assert.Contains("devenv.exe opens /home/user/BeldeRia/Samples/CS/Menu.sln", Run("net20", "Menu.csproj"));
	}

	/// <summary>Under Xvfb (the test command runs these tests in xvfb-run): the message box is
	/// found by its title and closed with Return; Mono's trace shows its text.</summary>
	[Theory]
	[InlineData(null)]
	[InlineData("/x")]
	public void NoIdeShowsMessageBoxAndStartsNothing(string installDir)
	{
		if (installDir != null) Register("LocalMachine", @"software\microsoft\VisualStudio\8.0", installDir);
		// Started before Run so it is already waiting when the Open Project window appears. An
		// exit code of 0 means the window was found within 60 seconds and sent Return.
		var closer = Process.Start("timeout", "60 xdotool search --sync --name \"^Open Project$\" key Return");
		// The trace option logs MessageBox.Show calls with their string arguments, which is how
		// the text and title reach the output.
		var output = Run("net20", "Menu.csproj", "--trace=M:System.Windows.Forms.MessageBox:Show");
		closer.WaitForExit();
		Assert.Equal(0, closer.ExitCode);
		Assert.Contains("[STRING:", output);
		Assert.Contains(":Can not find Visual Studio.NET 2003 or 2005.], [STRING:", output);
		Assert.Contains(":Open Project]", output);
		Assert.DoesNotContain(" opens ", output);
	}
}
