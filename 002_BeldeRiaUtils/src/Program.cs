/*
 * Launches a Visual Studio IDE on a sample solution named on the command line. Main picks the IDE
 * executable from local-machine registry keys according to the first argument. It resolves the
 * project under an install directory read from the registry, trying the current user before the
 * local machine. It then quotes the path, swaps project extensions for .sln and starts the
 * process.
 */
using System;
using System.IO;
using Microsoft.Win32;
using System.Diagnostics;
using System.Windows.Forms;

namespace BeldeRia.Utils
{


	public class OpenVSProject
	{
		public static void Main(string[] args)
		{
			// Expects two arguments; with fewer, indexing args throws IndexOutOfRangeException.
			string vsver = args[0];
			string project = args[1];

			string vsPath = null;
			// Any value other than "net11" tries the 8.0 key first, then falls back to the Express
			// key.
			if (vsver == "net11")
			{
				vsPath = GetVSNetIDEPath(@"VisualStudio\7.1", false);

			}
			else
			{
				vsPath = GetVSNetIDEPath(@"VisualStudio\8.0", false);
				if (vsPath == null)
				{
					vsPath = GetVSNetIDEPath(@"VWDExpress\8.0", true);
				}
			}

			if (vsPath == null)
			{
				MessageBox.Show("Can not find Visual Studio.NET 2003 or 2005.",
						"Open Project", MessageBoxButtons.OK, MessageBoxIcon.Error);
				return;
			}
			
			string root = GetInstallDir();

			if (root != null)
			{
				string sample = Path.Combine(root, "Samples");
				// The test ignores case, so "Demo_VB.csproj" resolves under Samples\VB.
				if (project.ToLower().IndexOf(".vbproj") >= 0 || project.ToLower().IndexOf("_vb") >= 0)
				{
					sample = Path.Combine(sample, "VB");
				}
				else
				{
					sample = Path.Combine(sample, "CS");
				}
				project = Path.Combine(sample, project);

			}
			// Quoting keeps a path containing spaces as one argument; a path already containing a
			// quote is left as is.
			if (project.IndexOf("\"") < 0)
			{
				project = "\"" + project + "\"";
			}
			project = project.Replace(".csproj", ".sln");
			project = project.Replace(".vbproj", ".sln");

			Process.Start(vsPath, project);

		}

		private static string GetVSNetIDEPath(string regRoot, bool express)
		{
			RegistryKey vs = Registry.LocalMachine.OpenSubKey(@"SOFTWARE\Microsoft\" + regRoot);
			if (vs == null) return null;

			string installDir = (string)vs.GetValue("InstallDir");
			vs.Close();

			// A value shorter than four characters is treated as absent.
			if (installDir == null || installDir.Length < 4) return null;

			string exe = express ? "VWDExpress.exe" : "devenv.exe";
			return Path.Combine(installDir, exe);
		}

		private static string GetInstallDir(RegistryKey root)
		{
			RegistryKey release = null;

			// Registry errors are swallowed and yield null, so the caller can fall back to the
			// next hive.
			try
			{
				release = root.OpenSubKey(@"Software\BeldeRia\");
				if (release != null)
				{
					return (string)release.GetValue("InstallDir");
				}
			}
			catch
			{
			}
			finally
			{
				if (release != null)
				{
					release.Close();
				}
			}

			return null;
		}


		private static string GetInstallDir()
		{
			string root = GetInstallDir(Registry.CurrentUser);
			if (root == null || root == string.Empty)
			{
				root = GetInstallDir(Registry.LocalMachine);
			}
			// An empty value becomes null, so Main passes the project argument through unchanged.
			if(root == string.Empty) root = null;

			return root;
		}
	}
}
