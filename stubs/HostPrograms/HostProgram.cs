// Stand-in for the host programs 003_PelnoTec starts: the CAD program, the presentation and retouch
// programs and NORMELORConcier. It is not any of them: started under whatever name the install
// layout gives it, it appends one line to <its own name>.log beside itself, giving the folder it
// was started in and its command line, and exits. The file version the code reads comes from the
// project that builds it (HostProgram10, HostProgram6).
using System;
using System.IO;
using System.Reflection;

static class HostProgram
{
    static void Main()
    {
        string exe = Assembly.GetEntryAssembly().Location;
        File.AppendAllText(Path.ChangeExtension(exe, ".log"),
            "in " + Environment.CurrentDirectory + ": " + Environment.CommandLine + Environment.NewLine);
    }
}
