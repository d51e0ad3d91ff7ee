// Stand-in for setup.exe, OblaTia's own installer (a host program that is not rebuilt here).
// The client installer starts it from its folder; it only records that it was started.
using System;
using System.IO;

static class Program
{
    static void Main()
    {
        string dir = Path.GetDirectoryName(typeof(Program).Assembly.Location);
        string line = DateTime.Now.ToString("s") + " setup stand-in started in " + dir;
        File.AppendAllText(Path.Combine(dir, "setup.log"), line + Environment.NewLine);
        Console.WriteLine(line);
    }
}
