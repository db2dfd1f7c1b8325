''' <summary>
''' General helpers shared by the forms: dates as the tables store them (yyyyMMdd and
''' yyyyMMddHHmmss) turned into text, durations, key filters for text boxes, licence counts and
''' the export of the files embedded in the program, and printed pages laid out in millimetres.
''' </summary>
Public Class funz_base

    ''' <summary>Today as the rates and happy hours store a weekday: «lun», «mar» ... «dom».</summary>
    Public Shared Function Giorno() As String
        Dim nomi() As String = {"dom", "lun", "mar", "mer", "gio", "ven", "sab"}
        Return "«" & nomi(Now.DayOfWeek) & "»"
    End Function

    ''' <summary>
    ''' Sums the licences of one kind (2 workstation, 3 server) in the licence text: one licence a
    ''' line, tab-separated, where a field "kind:number" gives the kind and how many.
    ''' </summary>
    Public Shared Function Numero_Licenze(ByVal licenze As String, ByVal tipo As Integer) As Integer
        Dim totale As Integer = 0
        For Each riga As String In Split(licenze, vbNewLine)
            For Each campo As String In Split(riga, vbTab)
                Dim parti() As String = Split(campo, ":")
                If UBound(parti) = 1 AndAlso parti(0) = CStr(tipo) AndAlso IsNumeric(parti(1)) Then totale += CInt(parti(1))
            Next
        Next
        Return totale
    End Function

    ''' <summary>
    ''' KeyPress filter for number boxes: digits and control keys pass; a decimal separator passes
    ''' once unless interi, a leading minus passes unless positivi.
    ''' </summary>
    Public Shared Sub Text_Numeric(ByVal sender As TextBox, ByVal e As KeyPressEventArgs, ByVal interi As Boolean, ByVal positivi As Boolean)
        Dim c As Char = e.KeyChar
        If Char.IsDigit(c) OrElse Char.IsControl(c) Then Exit Sub
        If Not interi AndAlso (c = ","c OrElse c = "."c) AndAlso sender.Text.IndexOfAny(New Char() {","c, "."c}) < 0 Then Exit Sub
        If Not positivi AndAlso c = "-"c AndAlso sender.SelectionStart = 0 AndAlso Not sender.Text.Contains("-") Then Exit Sub
        e.Handled = True
    End Sub

    ''' <summary>KeyPress filter for user ids and passwords: letters, digits and control keys.</summary>
    Public Shared Sub Text_AlfaNumeric(ByVal sender As TextBox, ByVal e As KeyPressEventArgs)
        If Not (Char.IsLetterOrDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    ''' <summary>The start (inizio) or the end of the day of d, as MySQL compares dates.</summary>
    Public Function data_db(ByVal d As Date, ByVal inizio As Boolean) As String
        Return Format(d, "yyyy-MM-dd") & If(inizio, " 00:00:00", " 23:59:59")
    End Function

    ''' <summary>Seconds as HH:mm:ss, hours not wrapping at 24.</summary>
    Public Function ora_secondi(ByVal secondi As Single) As String
        Return Fr_Arc_prepagate_hsp.ora_secondi(secondi)
    End Function

    ''' <summary>Writes the file embedded in the program under nome to percorso.</summary>
    Public Sub EsportaResource(ByVal nome As String, ByVal percorso As String)
        Dim ass As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        Dim st As IO.Stream = ass.GetManifestResourceStream(ass.GetName().Name & "." & nome)
        Dim fs As New IO.FileStream(percorso, IO.FileMode.Create)
        st.CopyTo(fs)
        fs.Close()
        st.Close()
    End Sub

    ''' <summary>yyyyMMdd as dd/MM/yyyy with the given separator; anything else as it is.</summary>
    Public Shared Function Trasforma_Data(ByVal data As Object, ByVal sep As String) As String
        Dim s As String = If(IsDBNull(data), "", CStr(data))
        If Len(s) < 8 Then Return s
        Return Mid(s, 7, 2) & sep & Mid(s, 5, 2) & sep & Mid(s, 1, 4)
    End Function

    ''' <summary>yyyyMMddHHmmss as dd/MM/yyyy HH:mm:ss with the given separators.</summary>
    Public Shared Function Trasforma_DataOre(ByVal data As Object, ByVal sepData As String, ByVal sepOra As String) As String
        Dim s As String = If(IsDBNull(data), "", CStr(data))
        If Len(s) < 14 Then Return Trasforma_Data(s, sepData)
        Return Trasforma_Data(s, sepData) & " " & Mid(s, 9, 2) & sepOra & Mid(s, 11, 2) & sepOra & Mid(s, 13, 2)
    End Function

    ''' <summary>A duration in seconds as HH:mm:ss.</summary>
    Public Shared Function Trasforma_Durata(ByVal secondi As Integer) As String
        Return Fr_Arc_prepagate_hsp.ora_secondi(secondi)
    End Function

    ''' <summary>
    ''' The total in cents of the extras listed in a movement's Extra text, written as
    ''' «description:cents» items; items with no amount count 0.
    ''' </summary>
    Public Shared Function Trasforma_Extra(ByVal extra As String) As Integer
        Dim totale As Integer = 0
        For Each voce As String In Split(extra & "", "«")
            Dim fine As Integer = InStr(voce, "»")
            If fine > 0 Then voce = Left(voce, fine - 1)
            Dim due As Integer = InStrRev(voce, ":")
            If due > 0 AndAlso IsNumeric(Mid(voce, due + 1)) Then totale += CInt(Mid(voce, due + 1))
        Next
        Return totale
    End Function

    ''' <summary>
    ''' Lays a printed page out in millimetres, as world units over points. Mono's libgdiplus places
    ''' text ignoring PageUnit, so the page's fonts come from Font_Millimetri; the transform is set, not
    ''' multiplied, because Mono hands every page of a job the same Graphics.
    ''' </summary>
    Public Shared Sub Pagina_Millimetri(ByVal g As Graphics)
        g.PageUnit = GraphicsUnit.Point
        g.Transform = New Drawing2D.Matrix(72 / 25.4F, 0, 0, 72 / 25.4F, 0, 0)
    End Sub

    ''' <summary>A font of so many points for a page laid out by Pagina_Millimetri.</summary>
    Public Shared Function Font_Millimetri(ByVal nome As String, ByVal punti As Single, ByVal stile As FontStyle) As Font
        Return New Font(nome, punti * 25.4F / 72, stile, GraphicsUnit.World)
    End Function
End Class
