/*
 * Finds the repository root by walking up from the test's base directory until a folder holds the
 * solution file. It then launches a built demo executable under mono, passing the device file's
 * path in an environment variable. Run reads all of that program's output before waiting for it to
 * exit.
 */
using System;
using System.Diagnostics;
using System.IO;

namespace ConsoleTests
{
    // Starts a built demo program under mono against a device file that the test wrote.
    static class Demo
    {
        static readonly string Root = FindRoot(AppDomain.CurrentDomain.BaseDirectory);

        static string FindRoot(string folder)
        {
            // The trailing slash is trimmed so GetDirectoryName returns the parent: "/a/b/"
            // becomes "/a/b", whose parent is "/a".
            return File.Exists(Path.Combine(folder, "XPacDemos.slnx")) ? folder : FindRoot(Path.GetDirectoryName(folder.TrimEnd('/')));
        }

        public static string Device(string text)
        {
            string path = Path.GetTempFileName();
            // The fixed header comes first, so any caller text lands after "com_ports=4". The temp
            // file is left on disk.
            File.WriteAllText(path, "slots=7\ncom_ports=4\n" + text);
            return path;
        }

        // program is "folder/exe name", e.g. "012_pacReadDI/pac_ReadDI".
        public static Process Start(string device, string program, params string[] args)
        {
            string[] parts = program.Split('/');
            // The executable path is quoted so a root containing spaces survives, while the args
            // are joined with single spaces and left unquoted.
            var start = new ProcessStartInfo("mono", "\"" + Path.Combine(Root, parts[0], "src/bin/Debug/net48", parts[1] + ".exe") + "\" " + string.Join(" ", args))
            {
                UseShellExecute = false,
                RedirectStandardInput = true,
                RedirectStandardOutput = true,
            };
            start.EnvironmentVariables["XPAC_DEVICE"] = device;
            return Process.Start(start);
        }

        public static string Run(string device, string program, params string[] args)
        {
            using (var process = Start(device, program, args))
            {
                // Output is read to the end before WaitForExit, so a full output pipe cannot block
                // the child while the test waits.
                string output = process.StandardOutput.ReadToEnd();
                process.WaitForExit();
                return output;
            }
        }
    }
}
