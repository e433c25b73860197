/*
 * Runs the installer updater end to end under mono from a scratch installer folder. It compiles a
 * tiny replacement installer that writes a "started" file beside itself, zips it, and passes the
 * archive to the updater. Bad arguments must fail and leave the folder alone. A valid archive must
 * leave only the updater and the new installer in the folder, start the installer and delete the
 * archive.
 */
using System;
using System.CodeDom.Compiler;
using System.Diagnostics;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Threading;
using Microsoft.CSharp;
using Xunit;

public class InstallerUpdateTests
{
    const string Updater = "RalvaroAppInstallerUpdate.exe";

    // Runs the updater copied into folder, as `mono RalvaroAppInstallerUpdate.exe <archive.zip>` does.
    static int Run(string folder, string args)
    {
        // Overwriting allows Run to be called repeatedly against the same folder.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Updater), Path.Combine(folder, Updater), true);
        using (var process = Process.Start(new ProcessStartInfo("mono", $"\"{Path.Combine(folder, Updater)}\" {args}") { UseShellExecute = false, RedirectStandardError = true }))
        {
            // Draining stderr before WaitForExit keeps a full pipe from blocking the child
            // process.
            process.StandardError.ReadToEnd();
            process.WaitForExit();
            return process.ExitCode;
        }
    }

    [Fact]
    public void ReplacesItsOwnFolderAndStartsTheInstaller()
    {
        var root = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName;
        var folder = Directory.CreateDirectory(Path.Combine(root, "installer")).FullName;
        Directory.CreateDirectory(Path.Combine(folder, "old"));
        File.WriteAllText(Path.Combine(folder, "old.dll"), "");
        // The new installer only leaves a mark beside itself when it starts.
        var release = Directory.CreateDirectory(Path.Combine(root, "release")).FullName;
        var compiled = new CSharpCodeProvider().CompileAssemblyFromSource(new CompilerParameters { GenerateExecutable = true, OutputAssembly = Path.Combine(release, "RalvaroInstaller.exe") },
            "class P { static void Main() { System.IO.File.WriteAllText(System.AppDomain.CurrentDomain.BaseDirectory + \"started\", \"\"); } }");
        Assert.False(compiled.Errors.HasErrors);
        var zip = Path.Combine(root, "update.zip");
        ZipFile.CreateFromDirectory(release, zip);

        Assert.NotEqual(0, Run(folder, ""));
        Assert.NotEqual(0, Run(folder, "\"" + Path.Combine(root, "missing.zip") + "\""));
        // Both failed runs must leave the old contents in place.
        Assert.True(File.Exists(Path.Combine(folder, "old.dll")));

        Assert.Equal(0, Run(folder, $"\"{zip}\""));
        // The installer runs on its own after the updater exits, so this polls up to 100 times 100
        // ms, about 10 seconds, for its mark.
        for (var i = 0; i < 100 && !File.Exists(Path.Combine(folder, "started")); i++)
            Thread.Sleep(100);
        // The ordinal-sorted listing shows that "old" and "old.dll" were removed and only the
        // updater and installer files remain.
        Assert.Equal(new[] { "RalvaroAppInstallerUpdate.exe", "RalvaroInstaller.exe", "started" }, Directory.GetFileSystemEntries(folder).Select(Path.GetFileName).OrderBy(x => x, StringComparer.Ordinal));
        Assert.False(File.Exists(zip));

        // An archive lying in the updater's own folder is kept until it is unpacked.
        zip = Path.Combine(folder, "update.zip");
        ZipFile.CreateFromDirectory(release, zip);
        Assert.Equal(0, Run(folder, $"\"{zip}\""));
        for (var i = 0; i < 100 && !File.Exists(Path.Combine(folder, "started")); i++)
            Thread.Sleep(100);
        // update.zip is absent here, so the archive inside the folder was deleted after it was
        // unpacked.
        Assert.Equal(new[] { "RalvaroAppInstallerUpdate.exe", "RalvaroInstaller.exe", "started" }, Directory.GetFileSystemEntries(folder).Select(Path.GetFileName).OrderBy(x => x, StringComparer.Ordinal));
        Directory.Delete(root, true);
    }
}
