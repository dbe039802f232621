' Stand-in for every host program the code starts (shutdown.exe, mstsc.exe, EXPLORER.EXE, rctrlx.exe, ...): copies of it
' carry those names. It appends "<name it was started as> <arguments>" to the file in env var PRIRATOR_HOSTLOG.
Imports System.IO
Imports System.Linq

Module HostProgram
    Sub Main(args As String())
        Dim line = Path.GetFileName(Environment.GetCommandLineArgs()(0)) & " " & String.Join(" ", args.Select(Function(a) If(a.Contains(" "), """" & a & """", a)))
        Dim log = Environment.GetEnvironmentVariable("PRIRATOR_HOSTLOG")
        If Not String.IsNullOrEmpty(log) Then File.AppendAllText(log, line.TrimEnd() & Environment.NewLine)
    End Sub
End Module
