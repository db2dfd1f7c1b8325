' Loads and saves the NAS and Wi-Fi options of an options page as title/value rows through
' db_option, and checks the chosen hotspot server before saving. load_nas and salva_nas look up
' each setting by its titolo, then update the row or add it, and copy the values into the shared
' FrOpz.FrHome.var. Opzioni_Check opens a MySQL connection with cl_mysql to test the password only
' when Wi-Fi is enabled. FrOpz must be set before any of these methods is called.
Imports System.Data.OLEDB
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Data.Odbc
Partial Public Class Opz_Srv_06

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    ''' <summary>
    ''' Owning options form; the database connection and the shared runtime variables are all
    ''' reached through FrOpz.FrHome.var.
    ''' </summary>
    Public FrOpz As Fr_Option
    Public mody As Boolean = False
    Dim ArrTar As New ArrayList
    Dim ArrAbb As New ArrayList
    Dim ArrSic As New ArrayList
    Private Sub Opz_Srv_05_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Rebuilds the combo list before reading the stored server, so that the saved text matches one
    ''' of its entries.
    ''' </summary>
    Public Sub load_nas()
        Co_server.Items.Clear()
        Co_server.Items.Add("Server - Spottone")
        Co_server.Items.Add("Server - Wifi")
        Dim cn As OleDbConnection
        Dim db As New db_option()
        db = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'nas'", Nothing)
        Me.T_nas_name.Text = db.Valore

        db.Rec_FindFirst(FrOpz.FrHome.var.Db_Conn, "WHERE titolo='server_nas'", cn)
        ' An empty stored value, as on a database where the key was never saved, falls back to the
        ' first server entry.
        If db.Valore = "" Then
            Me.Co_server.Text = "Server - Spottone"
        Else
            Me.Co_server.Text = db.Valore
        End If

        db.Rec_FindFirst(FrOpz.FrHome.var.Db_Conn, "WHERE titolo='login_client_pwd'", cn)
        Me.T_Nas_Pwd.Text = db.Valore

        db.Rec_FindFirst(FrOpz.FrHome.var.Db_Conn, "WHERE titolo='wifi_attivo'", cn)
        ' Flags are stored as "S" for on; any other value, empty included, leaves the box
        ' unchecked.
        If db.Valore = "S" Then
            Me.Check_Crs_3.Checked = True
        Else
            Me.Check_Crs_3.Checked = False
        End If

        db.Rec_FindFirst(FrOpz.FrHome.var.Db_Conn, "WHERE titolo='wifi_personalizza'", cn)
        If db.Valore = "S" Then
            Me.Check_Crs_4.Checked = True
        Else
            Me.Check_Crs_4.Checked = False
        End If


    End Sub
    ''' <summary>
    ''' Each setting follows the same steps: look it up by titolo, set Titolo and Valore, then call
    ''' Rec_Mod when the lookup gave a positive Id, or Rec_Add otherwise.
    ''' </summary>
    Public Sub salva_nas()
        If Check_Crs_3.Checked = True Then


        End If
        Dim cn As OleDbConnection
        Dim db As New db_option()
        db = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'wifi_attivo'", Nothing)
        ' Titolo is set explicitly because the add branch creates the row from these fields.
        db.Titolo = "wifi_attivo"
        If Me.Check_Crs_3.Checked = True Then
            db.Valore = "S"
            ' Mirrors the flag into the runtime variable so it takes effect without reloading the
            ' options.
            FrOpz.FrHome.var.nas_attivo = True
        Else
            db.Valore = ""
            FrOpz.FrHome.var.nas_attivo = False
        End If
        If db.Id > 0 Then
            db.Rec_Mod(FrOpz.FrHome.var.Db_Conn, cn)
        Else
            db.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, cn)
        End If

        db = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'nas'", Nothing)
        db.Titolo = "nas"
        db.Valore = T_nas_name.Text
        If db.Id > 0 Then
            db.Rec_Mod(FrOpz.FrHome.var.Db_Conn, cn)
        Else
            db.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, cn)
        End If
        db.Rec_FindFirst(FrOpz.FrHome.var.Db_Conn, "WHERE titolo='server_nas'", cn)
        db.Titolo = "server_nas"
        db.Valore = Co_server.Text
        If db.Id > 0 Then
            db.Rec_Mod(FrOpz.FrHome.var.Db_Conn, cn)
        Else
            db.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, cn)
        End If

        db.Rec_FindFirst(FrOpz.FrHome.var.Db_Conn, "WHERE titolo='login_client_nas'", cn)
        db.Rec_FindFirst(FrOpz.FrHome.var.Db_Conn, "WHERE titolo='wifi_personalizza'", cn)
        ' Unchecked is stored as an empty string, which load_nas reads back as off.
        db.Titolo = "wifi_personalizza"
        If Me.Check_Crs_4.Checked Then
            db.Valore = "S"

        Else
            db.Valore = ""
        End If
        If db.Id > 0 Then
            db.Rec_Mod(FrOpz.FrHome.var.Db_Conn, cn)
        Else
            db.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, cn)
        End If


        db.Rec_FindFirst(FrOpz.FrHome.var.Db_Conn, "WHERE titolo='login_client_pwd'", cn)
        db.Titolo = "login_client_pwd"
        db.Valore = Me.T_Nas_Pwd.Text
        If db.Id > 0 Then
            db.Rec_Mod(FrOpz.FrHome.var.Db_Conn, cn)
        Else
            db.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, cn)
        End If

        ' The runtime copies are updated only after all rows have been written.
        FrOpz.FrHome.var.nome_nas = Me.T_nas_name.Text
        FrOpz.FrHome.var.nome_server = Me.Co_server.Text
        FrOpz.FrHome.var.nome_pwd = Me.T_Nas_Pwd.Text

    End Sub

    Public Sub Opzioni_Load()

        Call load_nas()

    End Sub
    ''' <summary>
    ''' Returns False in only one case: Wi-Fi is enabled, the MySQL connection opens, and login_pwd
    ''' rejects the password.
    ''' </summary>
    Public Function Opzioni_Check() As Boolean
        If Me.Check_Crs_3.Checked = True Then
            Dim mysql As New cl_mysql
            mysql.Fr_home = FrOpz.FrHome
            FrOpz.FrHome.var.nome_nas = Me.T_nas_name.Text
            FrOpz.FrHome.var.nome_pwd = Me.T_Nas_Pwd.Text
            ' The host is chosen by exact combo text, so any text other than "Server - Spottone"
            ' selects the second host.
            If Me.Co_server.Text = "Server - Spottone" Then
                FrOpz.FrHome.var.nome_server_ip = "hotspot.example"
            Else
                FrOpz.FrHome.var.nome_server_ip = "wifi.example"
            End If
            ' The two-operand If returns the app setting when it is not Nothing. For example, with
            ' no "server_hotspot" key the host chosen above is kept.
            FrOpz.FrHome.var.nome_server_ip = If(System.Configuration.ConfigurationManager.AppSettings("server_hotspot"), FrOpz.FrHome.var.nome_server_ip)
            ' Targets the radius database with pooling disabled.
            FrOpz.FrHome.var.Db_mysql = String.Format("server={0};user id={1}; password={2}; database=radius; pooling=false", FrOpz.FrHome.var.nome_server_ip, "remoteuser", "<db_password>")
            If mysql.apri = True Then
                If mysql.login_pwd(FrOpz.FrHome.var.nome_pwd) = True Then
                    mysql.chiudi()
                    Return True
                Else
                    mysql.chiudi()
                    Return False
                End If
            Else
                ' A connection that fails to open still counts as a pass.
                Return True
            End If
        Else
            Return True
        End If
    End Function
    Public Sub Opzioni_Save()
        Call salva_nas()
    End Sub

    Private Sub Pan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pan.Click

    End Sub
End Class
