using System;
using System.Diagnostics;
using System.IO;

namespace DCON_PC_DOTNET.Tests
{
    /// <summary>
    /// The stand-in module (stubs/module) serving the given addresses on a pseudo-terminal, which
    /// the COM port number given opens.
    /// </summary>
    public sealed class Module : IDisposable
    {
        readonly Process process;
        readonly string link;

        public Module(byte port, bool checksum, params string[] addresses)
        {
            string top = AppDomain.CurrentDomain.BaseDirectory;
            while (!File.Exists(Path.Combine(top, "stubs", "module")))
                top = Path.GetDirectoryName(top.TrimEnd('/'));
            link = Path.Combine(Path.GetTempPath(), "dcon-com" + port + "-" + Guid.NewGuid().ToString("N"));
            var start = new ProcessStartInfo(Path.Combine(top, "stubs", "module"), (checksum ? "-c " : "") + link + " " + string.Join(" ", addresses))
            {
                UseShellExecute = false,
                RedirectStandardInput = true,
                RedirectStandardOutput = true,
            };
            process = Process.Start(start);
            process.StandardOutput.ReadLine();
            Environment.SetEnvironmentVariable("DCON_COM" + port, link);
        }

        /// <summary>Changes the module's inputs, as a line typed on its standard input does.</summary>
        public void Set(string line)
        {
            process.StandardInput.WriteLine(line);
            process.StandardInput.Flush();
        }

        public void Dispose()
        {
            process.Kill();
            process.WaitForExit();
            File.Delete(link);
        }
    }
}
