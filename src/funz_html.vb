Imports VelriTec.clsFTP
Imports System.Web.HttpUtility

Public Class funz_html

    ''' <summary>
    ''' Issues a request for the link and reads the whole response body as text. Any exception from
    ''' creating the request, connecting or reading returns an empty string, so a caller cannot tell
    ''' a failed request from an empty page.
    ''' </summary>
    Public Shared Function Leggi(ByVal link As String) As String
        Try
            Dim req As System.Net.WebRequest = System.Net.WebRequest.Create(link)
            Dim resp As System.Net.WebResponse = req.GetResponse()
            Dim sr As New System.IO.StreamReader(resp.GetResponseStream())
            Dim html As String = sr.ReadToEnd
            ' Closing the response also closes its stream, which releases the connection before
            ' the text is returned.
            resp.Close()
            Return html
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Shared Function Download(ByVal link As String, ByVal file As String) As String
        Dim req As System.Net.WebRequest = System.Net.WebRequest.Create(link)
        Dim resp As System.Net.WebResponse = req.GetResponse()
        Dim sr As New System.IO.StreamReader(resp.GetResponseStream())
    End Function

    ''' <summary>
    ''' Posts txtpost as a form-urlencoded body and returns the reply decoded as ASCII. Callers
    ''' branch on the reply's first three characters. On any exception from the upload it returns
    ''' "err: " plus the message, and that prefix matches none of the "wok"/"wer" cases checked
    ''' below.
    ''' </summary>
    Public Shared Function InviaPost(ByVal link As String, ByVal txtpost As String) As String
        Dim wc As System.Net.WebClient = New System.Net.WebClient()
        Dim dati As Byte()
        wc.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
        ' ASCII encoding turns any character above 127 into "?", which is why the callers pass
        ' text fields through UrlEncode, whose output is plain ASCII.
        dati = System.Text.Encoding.ASCII.GetBytes(txtpost)
        Dim r As Byte()
        Try
            r = wc.UploadData(link, "POST", dati)
            Return System.Text.Encoding.ASCII.GetString(r)
        Catch ex As Exception
            Return "err: " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Does anything only when frhome.var.Licenza_ServOnLine contains "&lt;scd&gt;" in any letter
    ''' case; otherwise no connection is opened and nothing is sent. The record is loaded by idrec
    ''' and valore is posted to websrv1 without checking webok1 or webok2. Only a "wok" reply
    ''' changes the local record.
    ''' </summary>
    Public Shared Sub Aggiorna_Anagrafiche_Saldo(ByVal frhome As Fr_Home, ByVal idcat As Integer, ByVal idfil As Integer, _
                                                    ByVal idrec As Integer, ByVal valore As Integer)
        'aggiornamento del saldo
        If InStr(frhome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
            Dim conn As New System.Data.OleDb.OleDbConnection(frhome.var.Db_Conn)
            Dim myRec_Ana As db_anagrafiche
            Dim testo As String, myrep As String
            'aprio il DB
            conn.Open()
            'recupero record
            myRec_Ana = New db_anagrafiche
            myRec_Ana.Id = idrec
            myRec_Ana.Rec_Find(frhome.var.Db_Conn, conn)

            Dim txtpost As String = "valore=" & valore
            ' Each Format pads to six digits, e.g. idcat 12, idfil 3, Id 45 give
            ' "000012000003000045". A value above 999999 prints more digits and shifts every later
            ' position in the key.
            testo = Format(idcat, "000000") & Format(idfil, "000000") & Format(myRec_Ana.Id, "000000")
            ' valore is appended straight after the 18-digit key and is also sent in the body.
            ' With valore 50 the query is "agg2000012000003000045" followed by "50", and the body
            ' is "valore=50". websrv1 must already end with the path separator.
            myrep = InviaPost(frhome.var.websrv1 & "anagrafiche.asp?agg2" & testo & valore, txtpost)
            ' Mid on a reply shorter than three characters returns what is there, so an empty
            ' reply matches no case.
            Dim front As String = Mid(myrep, 1, 3)
            Select Case front
                Case "wok"
                    ' Mid from position 4 keeps everything after the prefix, e.g. "wokABC" stores
                    ' "ABC". The record is then saved through the connection that is already open.
                    myRec_Ana.LastAgg = Mid(myrep, 4)
                    myRec_Ana.Rec_Mod(frhome.var.Db_Conn, conn)
                    Exit Select
                ' "wer" and any unlisted prefix leave the local record untouched.
                Case "wer"
                    Exit Select
            End Select

            'chiude il DB
            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sends every field of one record as form fields and, on a "wok" reply, stores the rest of the
    ''' reply in LastAgg. Text fields are UrlEncoded so "&amp;" or "=" inside a value cannot split
    ''' the body. Tariffa, Abbonamento, Sicurezza, Saldo, SmartCard and OnOff are appended as they
    ''' are.
    ''' </summary>
    Public Shared Sub Aggiorna_Anagrafiche1(ByVal frhome As Fr_Home, ByVal idcat As Integer, ByVal idfil As Integer, _
                                                ByVal idrec As Integer)
        Dim conn As New System.Data.OleDb.OleDbConnection(frhome.var.Db_Conn)
        Dim myRec_Ana As db_anagrafiche
        Dim testo As String, myrep As String
        'aprio il DB
        conn.Open()
        'recupero record
        myRec_Ana = New db_anagrafiche
        myRec_Ana.Id = idrec
        myRec_Ana.Rec_Find(frhome.var.Db_Conn, conn)

        Dim txtpost As String = ""
        txtpost &= "nome=" & UrlEncode(myRec_Ana.Nome)
        txtpost &= "&cognome=" & UrlEncode(myRec_Ana.Cognome)
        txtpost &= "&sesso=" & UrlEncode(myRec_Ana.Sesso)
        txtpost &= "&natocitta=" & UrlEncode(myRec_Ana.Nato_Citta)
        txtpost &= "&natodata=" & UrlEncode(myRec_Ana.Nato_Data)
        txtpost &= "&nazionalita=" & UrlEncode(myRec_Ana.Nazionalita)
        txtpost &= "&resindirizzo=" & UrlEncode(myRec_Ana.Res_Indirizzo)
        txtpost &= "&rescap=" & UrlEncode(myRec_Ana.Res_Cap)
        txtpost &= "&rescitta=" & UrlEncode(myRec_Ana.Res_Citta)
        txtpost &= "&resprov=" & UrlEncode(myRec_Ana.Res_Prov)
        txtpost &= "&resnazione=" & UrlEncode(myRec_Ana.Res_Nazione)
        txtpost &= "&restel=" & UrlEncode(myRec_Ana.Res_Tel)
        txtpost &= "&resmail=" & UrlEncode(myRec_Ana.Res_Mail)
        txtpost &= "&docdes=" & UrlEncode(myRec_Ana.Doc_Desc)
        txtpost &= "&docnum=" & UrlEncode(myRec_Ana.Doc_Num)
        txtpost &= "&docda=" & UrlEncode(myRec_Ana.Doc_Rilasc_Da)
        txtpost &= "&docil=" & UrlEncode(myRec_Ana.Doc_Rilasc_il)
        txtpost &= "&docsca=" & UrlEncode(myRec_Ana.Doc_Scadenza)
        txtpost &= "&loginuid=" & UrlEncode(myRec_Ana.Login_Uid)
        txtpost &= "&loginpwd=" & UrlEncode(myRec_Ana.Login_Pwd)
        txtpost &= "&loginscadenza=" & UrlEncode(myRec_Ana.Login_Scadenza)
        txtpost &= "&tariffa=" & myRec_Ana.Tariffa
        txtpost &= "&abbonamento=" & myRec_Ana.Abbonamento
        txtpost &= "&sicurezza=" & myRec_Ana.Sicurezza
        txtpost &= "&extra=" & UrlEncode(myRec_Ana.Extra)
        txtpost &= "&note=" & UrlEncode(myRec_Ana.Annotazioni)
        txtpost &= "&saldo=" & myRec_Ana.Saldo
        txtpost &= "&smartcard=" & myRec_Ana.SmartCard
        txtpost &= "&onoff=" & myRec_Ana.OnOff

        ' Same 18-digit key as in the balance update, but it is sent after "agg1" with nothing
        ' appended.
        testo = Format(idcat, "000000") & Format(idfil, "000000") & Format(myRec_Ana.Id, "000000")
        ' Starting empty means that, when no server is flagged, the prefix check below falls to
        ' Case Else.
        myrep = ""

        ' cond is always True, so these tests read the flags directly. websrv1 is used whenever
        ' webok1 is true, websrv2 only when webok1 is false and webok2 is true, and nothing is
        ' sent when both are false. A failed post to websrv1 is not retried on websrv2.
        Dim cond As Boolean = True
        If cond = frhome.var.webok1 Then
            myrep = InviaPost(frhome.var.websrv1 & "anagrafiche.asp?agg1" & testo, txtpost)
        Else
            If cond = frhome.var.webok2 Then
                myrep = InviaPost(frhome.var.websrv2 & "anagrafiche.asp?agg1" & testo, txtpost)
            End If
        End If

        Dim front As String = Mid(myrep, 1, 3)
        Select Case front
            Case "wok"
                myRec_Ana.LastAgg = Mid(myrep, 4)
                myRec_Ana.Rec_Mod(frhome.var.Db_Conn, conn)
                Exit Select
            Case Else
                'qui non faccio nulla in caso di errore
                Exit Select
        End Select


        'chiude il DB
        conn.Close()

    End Sub

    ''' <summary>
    ''' Bulk sync. Serialises every selected row, posts the lot to the chosen server, then applies
    ''' the balance and timestamp the server returns for each id. filtro is inserted as raw SQL
    ''' between the table name and ORDER BY. It must therefore be empty or a complete clause such as
    ''' "WHERE ...".
    ''' </summary>
    Public Shared Sub Aggiorna_Anagrafiche_All(ByVal frhome As Fr_Home, ByVal idcat As Integer, ByVal idfil As Integer, ByVal filtro As String)
        Dim conn As New System.Data.OleDb.OleDbConnection(frhome.var.Db_Conn)
        conn.Open()

        Dim ds As DataSet = New DataSet()
        Dim adap As OleDb.OleDbDataAdapter
        adap = New OleDb.OleDbDataAdapter("SELECT * FROM db_anagrafiche " & filtro & " ORDER BY id", conn)
        adap.Fill(ds)

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder("")
        Dim i As Integer
        For i = 0 To ds.Tables(0).Rows.Count - 1
            ' Every field ends with "[-]" and every row ends with "[br]", e.g.
            ' "7[-]Anna[-]...[-]1[-][br]". Unlike Aggiorna_Anagrafiche1, this list includes Id and
            ' leaves out Annotazioni.
            sb.Append(ds.Tables(0).Rows(i)("Id") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Nome") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Cognome") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Sesso") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Nato_Citta") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Nato_Data") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Nazionalita") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Res_Indirizzo") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Res_Cap") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Res_Citta") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Res_Prov") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Res_Nazione") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Res_Tel") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Res_Mail") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Doc_Desc") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Doc_Num") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Doc_Rilasc_Da") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Doc_Rilasc_il") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Doc_Scadenza") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Login_Uid") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Login_Pwd") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Login_Scadenza") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Tariffa") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Abbonamento") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Sicurezza") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Extra") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("Saldo") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("SmartCard") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("OnOff") & "[-]")
            sb.Append("[br]")
        Next

        ' Only the 12-digit chain and branch key goes in the query, e.g. "000012000003"; the whole
        ' serialised table travels in the single "ana" field.
        Dim testo As String = Format(idcat, "000000") & Format(idfil, "000000")
        Dim myrep As String = ""
        Dim cond As Boolean = True
        If cond = frhome.var.webok1 Then
            myrep = InviaPost(frhome.var.websrv1 & "anagrafiche_all.asp?" & testo, "ana=" & UrlEncode(sb.ToString))
        Else
            If cond = frhome.var.webok2 Then
                myrep = InviaPost(frhome.var.websrv2 & "anagrafiche_all.asp?" & testo, "ana=" & UrlEncode(sb.ToString))
            End If
        End If

        ' Drops the reply's first two characters. An empty reply stays empty and nothing is
        ' applied. An "err: ..." string becomes "r: ..." and has no line break, so the loop below
        ' runs zero times.
        myrep = Mid(myrep, 3)

        If myrep > "" Then
            Dim rt() As String = Split(myrep, vbNewLine)
            Dim vr As Object, rc As Integer, myRec_Ana As db_anagrafiche
            ' The loop stops at UBound - 1, so the piece after the last vbNewLine is skipped.
            ' "5|x|12.50|ts" followed by CR+LF splits into {"5|x|12.50|ts", ""} and gives one
            ' pass. A final line without a trailing newline is ignored.
            For rc = 0 To UBound(rt) - 1
                ' Each line is split on "|". Piece 0 is the id, 2 the balance and 3 the timestamp;
                ' piece 1 is not read.
                vr = Split(rt(rc), "|")
                myRec_Ana = New db_anagrafiche
                ' Adding 0 forces the id text to a number; non-numeric text raises an
                ' InvalidCastException.
                myRec_Ana.Id = 0 + vr(0)
                myRec_Ana.Rec_Find(frhome.var.Db_Conn, conn)
                myRec_Ana.Saldo = vr(2)
                myRec_Ana.LastAgg = vr(3)
                ' While avvio is true the whole record is rewritten. Otherwise only two columns
                ' are updated through SQL fragments. The balance is formatted with the invariant
                ' culture so the separator is always ".", e.g. "saldo=12.5". Quotes in LastAgg are
                ' doubled, so O'Neil becomes 'O''Neil'.
                If frhome.var.avvio = True Then
                    myRec_Ana.Rec_Mod(frhome.var.Db_Conn, conn)
                Else
                    myRec_Ana.Rec_Mod2(frhome.var.Db_Conn, conn, "saldo=" & System.Convert.ToDecimal(myRec_Ana.Saldo).ToString(System.Globalization.CultureInfo.InvariantCulture))
                    myRec_Ana.Rec_Mod2(frhome.var.Db_Conn, conn, "lastagg='" & Replace(myRec_Ana.LastAgg, "'", "''") & "'")
                End If
            Next

        End If

        conn.Close()
        ' Clearing avvio means that only this first bulk run rewrites whole records; later runs
        ' take the two-column path.
        If frhome.var.avvio Then frhome.var.avvio = False
    End Sub

    ''' <summary>
    ''' Same post-and-apply cycle as the bulk record sync, but on db_mov in the archive database,
    ''' posted to stat_mov.asp. For each id echoed back, the movement is kept and marked with OnOff
    ''' = 2 rather than removed.
    ''' </summary>
    Public Shared Sub Aggiorna_Statistiche(ByVal frhome As Fr_Home, ByVal idcat As Integer, _
                                          ByVal idfil As Integer, ByVal filtro As String)
        Dim conn As New System.Data.OleDb.OleDbConnection(frhome.var.Db_Arc_Conn)
        conn.Open()

        Dim ds As DataSet = New DataSet()
        Dim adap As OleDb.OleDbDataAdapter
        adap = New OleDb.OleDbDataAdapter("SELECT * FROM db_mov " & filtro & " ORDER BY id", conn)
        adap.Fill(ds)

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder("")
        Dim i As Integer
        ' Rows use the same "[-]" field and "[br]" row markers as the record bulk sync.
        For i = 0 To ds.Tables(0).Rows.Count - 1
            sb.Append(ds.Tables(0).Rows(i)("Id") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("tipomov") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("dataorainizio") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("dataorafine") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("durata") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("catena_id") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("filiale_id") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("pos_ip") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("pos_nome") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("user_id") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("login_tipo") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("login_id") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("login_txt") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("valore") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("tariffa") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("extra") & "[-]")
            sb.Append(ds.Tables(0).Rows(i)("pagato") & "[-]")
            sb.Append("[br]")
        Next

        Dim testo As String = Format(idcat, "000000") & Format(idfil, "000000")
        Dim myrep As String = ""
        Dim cond As Boolean = True
        If cond = frhome.var.webok1 Then
            myrep = InviaPost(frhome.var.websrv1 & "stat_mov.asp?" & testo, "ana=" & UrlEncode(sb.ToString))
        Else
            If cond = frhome.var.webok2 Then
                myrep = InviaPost(frhome.var.websrv2 & "stat_mov.asp?" & testo, "ana=" & UrlEncode(sb.ToString))
            End If
        End If

        myrep = Mid(myrep, 3)

        If myrep > "" Then
            Dim rt() As String = Split(myrep, vbNewLine)
            Dim vr As Object, rc As Integer, myRec_mov As db_mov
            ' Same reply rules as the record sync: the first two characters are dropped, lines
            ' must end with a newline, and piece 0 is the movement id.
            For rc = 0 To UBound(rt) - 1
                vr = Split(rt(rc), "|")

                myRec_mov = New db_mov
                myRec_mov.Id = 0 + vr(0)
                myRec_mov.Rec_Find(frhome.var.Db_Arc_Conn, conn)
                'cancella record in movimenti arch (non usato)
                myRec_mov.OnOff = 2
                myRec_mov.Rec_Mod(frhome.var.Db_Arc_Conn, conn)
            Next
        End If

        conn.Close()
    End Sub
End Class
