using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using Xunit;

// The libraries keep per-user state in singletons and in the application data folder.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>
/// Points the application data folder (XDG_CONFIG_HOME under Mono) at a temp folder before any
/// library reads it, and puts a user flag for IT there.
/// </summary>
static class TestEnv
{
    public static readonly string Dir = Path.Combine(Path.GetTempPath(), "libtests-" + Guid.NewGuid().ToString("N"));

    static TestEnv()
    {
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Dir);
        Environment.SetEnvironmentVariable("APPDATA", Dir);
        string flags = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), @"Evnovo\Flags");
        Directory.CreateDirectory(flags);
        using (var png = File.Create(Path.Combine(flags, "it.png"))) new Bitmap(10, 6).Save(png, ImageFormat.Png);
        File.WriteAllText(Path.Combine(flags, "Flags.xml"), "<ns><n A2=\"IT\" flag=\"it.png\" big=\"it.png\" /><n flag=\"it.png\" /></ns>");
    }

    public static void Init() { }

    public static string TempFile(string name)
    {
        Directory.CreateDirectory(Dir);
        return Path.Combine(Dir, name);
    }
}
