using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;

namespace Ralvaro.App.Update
{
	class Program
	{
		private static readonly IEnumerable<string> ApplicationContentExclusions;

		static Program()
		{
			// Names are matched exactly and case-sensitively, and only against top-level entries
			// of the application folder.
			ApplicationContentExclusions = new List<string>
			{
				"installer",
				"unins000.dat",
				"unins000.exe"
			};
		}

		static void Main(string[] args)
		{
			// Fails before anything is deleted if either path is missing.
			if (args.Count() < 2 || !File.Exists(args[0]) || !Directory.Exists(args[1]))
			{
				throw new ArgumentException();
			}

			string archivePath = args[0];
			string applicationDirectoryPath = args[1];
			Console.WriteLine("Instalace aplikace Ralvaro. Vyčkejte prosím...");

			// Odstraníme soubory a složky aplikace s výjimkou instalačního adresáře a aktualizace. Tím je zaručeno,
			// že veškerý obsah, který aktualizace nenahrazuje, bude odstraněn. Je to nutné z důvodu, že aktualizace
			// může v průběhu času případně odstraňovat některé soubory, které již nejsou potřebné.
			var sourceDirectory = new DirectoryInfo(applicationDirectoryPath);

			foreach (var directory in sourceDirectory.GetDirectories().Where(x => !ApplicationContentExclusions.Contains(x.Name)))
			{
				directory.Delete(true);
			}

			string archiveFullPath = Path.GetFullPath(archivePath);

			foreach (var file in sourceDirectory.GetFiles().Where(x => !ApplicationContentExclusions.Contains(x.Name)
				&& !string.Equals(x.FullName, archiveFullPath, StringComparison.OrdinalIgnoreCase)))
			{
				file.Delete();
			}

			// ExtractToDirectory throws if a target file already exists, so the old content must
			// be deleted first. An archive stored directly in the application folder is skipped
			// by the file loop.
			ZipFile.ExtractToDirectory(archivePath, applicationDirectoryPath);
			File.Delete(archivePath);
		}
	}
}
