/*
 * Calls the application updater's Main in process through reflection, with an archive path and an
 * application folder. It checks that missing arguments throw ArgumentException without touching
 * the folder. It also checks that a valid run replaces the folder's contents with the archive's
 * entries, keeps the installer folder and the unins000 files, and deletes the archive.
 */
using System;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Reflection;
using Xunit;

public class AppUpdateTests
{
    // Runs the updater's own Main, as `RalvaroAppUpdate.exe <archive.zip> <appDir>` does.
    static void Run(params string[] args)
    {
        // Main is static and non-public, so the lookup needs both binding flags.
        var main = Assembly.Load("RalvaroAppUpdate").GetType("Ralvaro.App.Update.Program").GetMethod("Main", BindingFlags.Static | BindingFlags.NonPublic);
        // Rethrowing the inner exception lets Assert.Throws see the ArgumentException that Main
        // raised, not the reflection wrapper.
        try { main.Invoke(null, new object[] { args }); }
        catch (TargetInvocationException e) { throw e.InnerException; }
    }

    [Fact]
    public void ReplacesApplicationFolderButKeepsInstallerAndUninstaller()
    {
        var root = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName;
        var app = Directory.CreateDirectory(Path.Combine(root, "app")).FullName;
        Directory.CreateDirectory(Path.Combine(app, "installer"));
        Directory.CreateDirectory(Path.Combine(app, "old"));
        foreach (var name in new[] { "unins000.dat", "unins000.exe", "old.dll" })
            File.WriteAllText(Path.Combine(app, name), "");
        var zip = Path.Combine(root, "update.zip");
        using (var archive = ZipFile.Open(zip, ZipArchiveMode.Create))
        using (var writer = new StreamWriter(archive.CreateEntry("lib/new.dll").Open()))
            writer.Write("new");

        Assert.Throws<ArgumentException>(() => Run());
        Assert.Throws<ArgumentException>(() => Run(zip));
        Assert.True(File.Exists(Path.Combine(app, "old.dll")));

        Run(zip, app);
        // "old" and "old.dll" are gone and "lib" comes from the archive, while "installer" and
        // both unins000 files survive.
        Assert.Equal(new[] { "installer", "lib", "unins000.dat", "unins000.exe" }, Directory.GetFileSystemEntries(app).Select(Path.GetFileName).OrderBy(x => x, StringComparer.Ordinal));
        Assert.Equal("new", File.ReadAllText(Path.Combine(app, "lib", "new.dll")));
        Assert.False(File.Exists(zip));

        // An archive lying in the folder it updates is kept until it is unpacked.
        zip = Path.Combine(app, "update.zip");
        using (var archive = ZipFile.Open(zip, ZipArchiveMode.Create))
        using (var writer = new StreamWriter(archive.CreateEntry("lib/new.dll").Open()))
            writer.Write("newer");
        // The archive now lies inside the folder being cleared; "newer" proves it was unpacked
        // before removal.
        Run(zip, app);
        Assert.Equal("newer", File.ReadAllText(Path.Combine(app, "lib", "new.dll")));
        Assert.False(File.Exists(zip));
        Directory.Delete(root, true);
    }
}
