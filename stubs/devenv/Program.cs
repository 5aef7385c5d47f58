// Stand-in for the Visual Studio IDE, a host program that is not rebuilt here: it only reports
// which IDE (its own file name) was asked to open which file, on standard output.
using System;
using System.IO;
using System.Reflection;

class Program
{
	static void Main(string[] args)
	{
		string name = Path.GetFileName(Assembly.GetEntryAssembly().Location);
		Console.WriteLine(name + " opens " + string.Join(" ", args));
	}
}
