' Hosts seven step objects whose panels are stacked inside this form; _step picks the step shown
' first, and _exit records whether the wizard ended by saving.
Partial Public Class Fr_Wizard
    Public FrHome As Fr_Home
    Public Wiz01 As New Fr_Wizard_01
    Public Wiz02 As New Fr_Wizard_02
    Public Wiz03 As New Fr_Wizard_03
    Public Wiz04 As New Fr_Wizard_04
    Public Wiz05 As New Fr_Wizard_05
    Public Wiz06 As New Fr_Wizard_06
    Public Wiz07 As New Fr_Wizard_07

    ''' <summary>
    ''' Only _Salva sets this to True, just before closing; step 99 closes with it False.
    ''' </summary>
    Public _exit As Boolean = False
    ''' <summary>
    ''' Step shown on load; values 1 to 7 each show a panel.
    ''' </summary>
    Public _step As Int32 = 1

    Public Sub New()
        MyBase.New()
        '
        'Required for Windows Form Designer support
        '
        InitializeComponent()
    End Sub

#Region "LOAD FORM"
    Private Sub Fr_Wizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        Me.Size = New Size(550, 400)

        ' Panels must be built and added before _ViewStep runs, because it switches their Visible
        ' flags.
        _CaricaPanel()

        _ViewStep(_step)

        Cursor.Current = Cursors.Default
    End Sub
#End Region

    ''' <summary>
    ''' Each step gets the home form and this wizard before load_Valori, so it can reach shared
    ''' state while it fills its controls; its panel is then placed here, hidden.
    ''' </summary>
    Private Sub _CaricaPanel()

        Wiz01.FrHome = FrHome
        Wiz01.FrWiz = Me
        Wiz01.load_Valori()
        SistemaPan(Wiz01.Pan)

        Wiz02.FrHome = FrHome
        Wiz02.FrWiz = Me
        Wiz02.load_Valori()
        SistemaPan(Wiz02.Pan)

        Wiz03.FrHome = FrHome
        Wiz03.FrWiz = Me
        Wiz03.load_Valori()
        SistemaPan(Wiz03.Pan)

        Wiz04.FrHome = FrHome
        Wiz04.FrWiz = Me
        Wiz04.load_Valori()
        SistemaPan(Wiz04.Pan)

        Wiz05.FrHome = FrHome
        Wiz05.FrWiz = Me
        Wiz05.load_Valori()
        SistemaPan(Wiz05.Pan)

        Wiz06.FrHome = FrHome
        Wiz06.FrWiz = Me
        Wiz06.load_Valori()
        SistemaPan(Wiz06.Pan)

        Wiz07.FrHome = FrHome
        Wiz07.FrWiz = Me
        Wiz07.load_Valori()
        SistemaPan(Wiz07.Pan)

    End Sub

    Private Sub SistemaPan(ByVal Pan As Panel)
        Me.Controls.Add(Pan)
        Pan.Location = New Point(0, 0)
        ' Each panel takes the form's size at the moment it is added, which is 550 by 400 because
        ' Load resizes the form first.
        Pan.Size = New Size(Me.Width, Me.Height)
        Pan.Visible = False
    End Sub

    ''' <summary>
    ''' Hides all seven panels, then shows only the panel for x; for example, x = 3 leaves only
    ''' Wiz03 visible. 8 saves, 99 closes, and any other value leaves every panel hidden.
    ''' </summary>
    Sub _ViewStep(ByVal x As Int32)
        Wiz01.Pan.Visible = False
        Wiz02.Pan.Visible = False
        Wiz03.Pan.Visible = False
        Wiz04.Pan.Visible = False
        Wiz05.Pan.Visible = False
        Wiz06.Pan.Visible = False
        Wiz07.Pan.Visible = False

        Select Case x
            Case 1
                Wiz01.Pan.Visible = True
            Case 2
                Wiz02.Pan.Visible = True
            Case 3
                Wiz03.Pan.Visible = True
            Case 4
                Wiz04.Pan.Visible = True
            Case 5
                Wiz05.Pan.Visible = True
            Case 6
                Wiz06.Pan.Visible = True
            Case 7
                Wiz07.Pan.Visible = True
            Case 8
                _Salva()
            Case 99
                _exit = False
                Me.Close()
        End Select

    End Sub

#Region "SALVA"
    ''' <summary>
    ''' Saves every step in order, then marks the wizard option as done: it updates the found record
    ''' when Id is positive, otherwise it adds a new one.
    ''' </summary>
    Sub _Salva()
        Wiz01.save_Valori()
        Wiz02.save_Valori()
        Wiz03.save_Valori()
        Wiz04.save_Valori()
        Wiz05.save_Valori()
        Wiz06.save_Valori()
        Wiz07.save_Valori()

        Dim Option1 As New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'Wizard'", Nothing)
        If Option1.Id > 0 Then
            Option1.Valore = "ok"
            Option1.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Else
            Option1 = New db_option

            Option1.Titolo = "wizard"
            Option1.Valore = "ok"
            Option1.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
        End If

        _exit = True

        Me.Close()
    End Sub
#End Region

End Class
