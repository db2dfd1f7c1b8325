' Stand-in for the outside programs that VelriTec extracts from its own resources and starts
' (Monitor_Stampe.exe, Ftp_InterBiblio.exe, do_bck_velritec.exe): it appends its name and
' arguments to <name>.log beside itself, prints them, and ends.
Module Program
    Sub Main(ByVal args As String())
        Dim exe As String = Environment.GetCommandLineArgs()(0)
        Dim riga As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & IO.Path.GetFileName(exe) & " " & String.Join(" ", args)
        Console.WriteLine(riga)
        IO.File.AppendAllText(IO.Path.ChangeExtension(exe, ".log"), riga & Environment.NewLine)
    End Sub
End Module
