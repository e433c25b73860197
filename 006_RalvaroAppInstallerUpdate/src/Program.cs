/*
 * Replaces the contents of its own folder with an archive's contents. It closes running
 * RalvaroInstaller processes, deletes the folder's subdirectories and its files other than this
 * executable and the archive, extracts the archive there, deletes the archive, and starts the
 * unpacked RalvaroInstaller.exe.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Reflection;
using System.Security.Principal;

namespace Ralvaro.App.Installer.Update
{
    internal class Program
    {
        private const int ApplicationKillTimeout = 10000;

        private static void Main(string[] args)
        {
            // The first argument must name an existing file, the zip archive; otherwise this
            // throws before anything is closed or deleted.
            if (!args.Any() || (!File.Exists(args.First())))
            {
                throw new ArgumentException();
            }

            Console.WriteLine("Instalace aktualizačního nástroje aplikace Ralvaro. Vyčkejte prosím...");
            foreach(var processToClose in Process.GetProcessesByName("RalvaroInstaller"))
            {
                processToClose.CloseMainWindow();
                // Each process gets 10000 ms to exit after its main window is asked to close, then
                // is killed.
                if (!processToClose.WaitForExit(ApplicationKillTimeout))
                {
                    processToClose.Kill();
                }
            }

            var currentAssembly = Assembly.GetExecutingAssembly();
            var assemblyName = Path.GetFileName(currentAssembly.Location);
            var currentFolder = Path.GetDirectoryName(currentAssembly.Location);

            var root = new DirectoryInfo(currentFolder);
            // Subdirectories are deleted recursively, with all their contents.
            foreach (var dir in root.GetDirectories().Where(x => x.Name != assemblyName))
            {
                dir.Delete(true);
            }

            // Every file except this executable is deleted, so the updater can go on running from
            // the folder it is clearing; an archive stored in that folder is kept until it is unpacked.
            foreach (var file in root.GetFiles().Where(x => x.Name != assemblyName
                && !string.Equals(x.FullName, Path.GetFullPath(args.First()), StringComparison.OrdinalIgnoreCase)))
            {
                file.Delete();
            }

            // Extraction runs only after the folder has been cleared.
            ZipFile.ExtractToDirectory(args.First(), currentFolder);
            File.Delete(args.First());

            // Main returns as soon as this process is started, without waiting for it.
            Process.Start(Path.Combine(currentFolder, "RalvaroInstaller.exe"));
        }
    }
}
