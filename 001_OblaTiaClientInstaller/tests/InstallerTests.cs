using System;
using System.Diagnostics;
using System.IO;
using System.Threading;
using Microsoft.Win32;
using Xunit;

public class InstallerTests
{
    [Fact]
    public void StartRecordsTheSharedDirectoryAndStartsSetup()
    {
        string here = Path.GetDirectoryName(typeof(InstallerTests).Assembly.Location);
        string start = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "Client Setup");
        Directory.CreateDirectory(start);
        foreach (string file in new[] { "OblaTiaClientInstaller.exe", "setup.exe" })
            File.Copy(Path.Combine(here, file), Path.Combine(start, file));

        var run = Process.Start(new ProcessStartInfo("mono", "\"" + Path.Combine(start, "OblaTiaClientInstaller.exe") + "\"") { UseShellExecute = false });
        Assert.True(run.WaitForExit(60000), "the installer did not close");

        string log = Path.Combine(start, "setup.log");
        for (int i = 0; i < 100 && !File.Exists(log); i++) Thread.Sleep(200);
        Assert.True(File.Exists(log), "setup.exe was not started");
        using (RegistryKey key = Registry.CurrentUser.OpenSubKey(@"SOFTWARE\OblaTia"))
            Assert.Equal(Path.GetDirectoryName(start), key.GetValue("SharedDirectory"));
    }
}
