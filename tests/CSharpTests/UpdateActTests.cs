/*
 * Runs update_act.exe as a child process against a device library whose card count and COM port
 * come from the FTD2XX_DEVICES and FTD2XX_COMPORT environment variables. Each test then checks the
 * exit code, the console output and whether portcom.txt appears in that run's own temporary
 * directory, so a file left by one run cannot satisfy another.
 */
using System;
using System.Diagnostics;
using System.IO;
using Xunit;

public class UpdateActTests
{
    // Runs update_act.exe with mono from its bin dir, as users run it, on the ftd2xx stand-in built
    // beside it; the working directory is a fresh one, where portcom.txt is written.
    static (int Code, string Output, string Dir) Run(string devices, string port, string args)
    {
        var bin = new DirectoryInfo(AppContext.BaseDirectory);  // tests/CSharpTests/bin/<Config>/net48
        // With the tests in tests/CSharpTests/bin/Debug/net48, five steps up reach the repository
        // root and bin.Parent.Name is Debug, so the same build configuration of update_act is run.
        var exe = Path.GetFullPath(Path.Combine(bin.FullName, "../../../../../src/update_act/bin", bin.Parent.Name, "net48/update_act.exe"));
        var dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName;
        var psi = new ProcessStartInfo("mono", "\"" + exe + "\" " + args)
            { WorkingDirectory = dir, UseShellExecute = false, RedirectStandardOutput = true };
        psi.EnvironmentVariables["FTD2XX_DEVICES"] = devices;
        psi.EnvironmentVariables["FTD2XX_COMPORT"] = port;
        using (var p = Process.Start(psi))
        {
            // Reading all output before WaitForExit keeps the child from stalling on a full
            // redirected pipe while the test waits for it to exit.
            string output = p.StandardOutput.ReadToEnd();
            p.WaitForExit();
            return (p.ExitCode, output, dir);
        }
    }

    [Fact]
    public void OneCardEntersRotaryUpdateModeAndWritesItsPort()
    {
        // One card on port 5 should give exit code 0 and a portcom.txt holding exactly COM5.
        var r = Run("1", "5", "rotary rf");
        Assert.Equal(0, r.Code);
        Assert.Contains("Rotary update mode activeted", r.Output);
        Assert.Equal("COM5", File.ReadAllText(Path.Combine(r.Dir, "portcom.txt")));
    }

    [Fact]
    public void NoCardOrNoPortExitsWithOneAndNoPortFile()
    {
        var none = Run("0", "5", "");
        Assert.Equal(1, none.Code);
        Assert.Contains("Error: Can't find connected DCM devices", none.Output);
        // A card is found but the port is -1, so the update message appears yet the run still
        // exits with 1.
        var noPort = Run("1", "-1", "");
        Assert.Equal(1, noPort.Code);
        Assert.Contains("Update mode activeted", noPort.Output);
        Assert.Contains(" No COM port assigned", noPort.Output);
        Assert.False(File.Exists(Path.Combine(noPort.Dir, "portcom.txt")));
    }
}
