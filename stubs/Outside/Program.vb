' Stand-in for the outside programs that VelriTec extracts from its own resources and starts
' (Monitor_Stampe.exe, Ftp_InterBiblio.exe, do_bck_velritec.exe): it appends its name and
' arguments to <name>.log beside itself, prints them, and ends. As do_bck_velritec.exe, the backup
' helper, it first zips the sessions folder (sessioni: the dated folders of .weblog files) into
' sessioni.zip in the database folder, which the program's local backup then copies
' (Fr_Home.Backup.vb Bak_Locale): its own folder, or the one named by the first line of pathdb.inav
' there, as the program reads it (Fr_Splash.vb load_Db_Test).
Module Program
    Sub Main(ByVal args As String())
        Dim exe As String = Environment.GetCommandLineArgs()(0)
        Dim riga As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & IO.Path.GetFileName(exe) & " " & String.Join(" ", args)
        If LCase(IO.Path.GetFileName(exe)) = "do_bck_velritec.exe" Then
            Dim cartella As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(exe))
            Dim pathdb As String = IO.Path.Combine(cartella, "pathdb.inav")
            If IO.File.Exists(pathdb) Then
                Dim altra As String = IO.File.ReadLines(pathdb).FirstOrDefault()
                If altra <> "" AndAlso IO.Directory.Exists(altra) Then cartella = altra
            End If
            Dim zip As String = IO.Path.Combine(cartella, "sessioni.zip")
            If IO.Directory.Exists(IO.Path.Combine(cartella, "sessioni")) Then
                If IO.File.Exists(zip) Then IO.File.Delete(zip)
                IO.Compression.ZipFile.CreateFromDirectory(IO.Path.Combine(cartella, "sessioni"), zip, IO.Compression.CompressionLevel.Optimal, True)
                riga &= "-> " & zip
            End If
        End If
        Console.WriteLine(riga)
        IO.File.AppendAllText(IO.Path.ChangeExtension(exe, ".log"), riga & Environment.NewLine)
    End Sub
End Module
