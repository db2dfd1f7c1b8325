Partial Public Class Fr_Home
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Home))
        Dim Column1 As Column = New Column
        Dim Column2 As Column = New Column
        Dim Column3 As Column = New Column
        Me.Pan_Top = New System.Windows.Forms.Panel
        Me.Btn_Printer = New VelriTec.FxButton(Me.components)
        Me.Btn_Schede = New VelriTec.FxButton(Me.components)
        Me.Btn_Lista = New VelriTec.FxButton(Me.components)
        Me.Pan_Menu = New System.Windows.Forms.Panel
        Me.Btn_Next = New VelriTec.FxButton(Me.components)
        Me.Btn_Menu_Registro = New VelriTec.FxButton(Me.components)
        Me.Btn_Menu_Cassa = New VelriTec.FxButton(Me.components)
        Me.Btn_New_Servizio = New VelriTec.FxButton(Me.components)
        Me.Btn_New_Prepagata = New VelriTec.FxButton(Me.components)
        Me.Btn_New_Cliente = New VelriTec.FxButton(Me.components)
        Me.Btn_Kiosk = New VelriTec.FxButton(Me.components)
        Me.Btn_Back = New VelriTec.FxButton(Me.components)
        Me.Btn_Stat = New VelriTec.FxButton(Me.components)
        Me.Btn_Opzioni = New VelriTec.FxButton(Me.components)
        Me.Btn_Clienti = New VelriTec.FxButton(Me.components)
        Me.Uc_Colonne1 = New VelriTec.Uc_Colonne
        Me.StBar = New System.Windows.Forms.StatusBar
        Me.StPan_User = New System.Windows.Forms.StatusBarPanel
        Me.StPan_Licenza = New System.Windows.Forms.StatusBarPanel
        Me.StPan_Internet = New System.Windows.Forms.StatusBarPanel
        Me.StPan_Ip = New System.Windows.Forms.StatusBarPanel
        Me.StPan_Mac = New System.Windows.Forms.StatusBarPanel
        Me.Pan_Postazione = New System.Windows.Forms.Panel
        Me.Pan_Server = New System.Windows.Forms.Panel
        Me.SockLib = New AxbsSocketLibrary.AxBSSockLibX
        Me.Pan_Sch = New System.Windows.Forms.Panel
        Me.Pan_List = New System.Windows.Forms.Panel
        Me.Split_Service = New System.Windows.Forms.Splitter
        Me.Pan_Servizi = New System.Windows.Forms.Panel
        Me.Pan_Printer_2 = New System.Windows.Forms.Panel
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.Menu_File = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.Menu_File_Exit = New System.Windows.Forms.MenuItem
        Me.Menu_File_Disconnetti = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_Registro = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_Cassa = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_Postazione = New System.Windows.Forms.MenuItem
        Me.Menu_strumenti_walletgardern = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_Aggiorna = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_Scommesse = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_Formatta = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_Pin = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_Pin_Line = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_Opzioni = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_MsgAutp = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_ImpoPostazioni = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_FlashStart = New System.Windows.Forms.MenuItem
        Me.Menu_Strumenti_ImpoStampanti = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.Menu_New_User = New System.Windows.Forms.MenuItem
        Me.Menu_New_Cliente = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.Menu_New_Sicurezza = New System.Windows.Forms.MenuItem
        Me.Menu_New_Tariffa = New System.Windows.Forms.MenuItem
        Me.Menu_New_Abbonamento = New System.Windows.Forms.MenuItem
        Me.Menu_File_New_HappyHour = New System.Windows.Forms.MenuItem
        Me.Menu_File_New_Programmi = New System.Windows.Forms.MenuItem
        Me.Menu_New_Servizi = New System.Windows.Forms.MenuItem
        Me.Menu_File_New_Gruppi = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.Menu_Arc_User = New System.Windows.Forms.MenuItem
        Me.Menu_Arc_Clienti = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.Menu_Arc_Sicurezza = New System.Windows.Forms.MenuItem
        Me.Menu_Arc_Tariffe = New System.Windows.Forms.MenuItem
        Me.Menu_Arc_Abbonamenti = New System.Windows.Forms.MenuItem
        Me.Menu_Arc_HappyHour = New System.Windows.Forms.MenuItem
        Me.Menu_Arc_Servizi = New System.Windows.Forms.MenuItem
        Me.Menu_File_Arc_Prepagate = New System.Windows.Forms.MenuItem
        Me.Menu_File_Arc_Disassocia_lPrepagate = New System.Windows.Forms.MenuItem
        Me.Menu_Arc_Gruppi = New System.Windows.Forms.MenuItem
        Me.Menu_Arc_Messaggi = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.Menu_Arc_Stampe = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.Menu_Arc_Statistiche = New System.Windows.Forms.MenuItem
        Me.Menu_Print = New System.Windows.Forms.MenuItem
        Me.menu_gest_wifi = New System.Windows.Forms.MenuItem
        Me.menu_nas_wifi = New System.Windows.Forms.MenuItem
        Me.menu_prepagata_wifi = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.Menu_Wifi_Postazioni = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.Menu_Help_Licenza = New System.Windows.Forms.MenuItem
        Me.Menu_Help_Registra = New System.Windows.Forms.MenuItem
        Me.Menu_Help_AggiornaLicenza = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.Menu_Help_Info = New System.Windows.Forms.MenuItem
        Me.Menu_Importa = New System.Windows.Forms.MenuItem
        Me.Menu_Test = New System.Windows.Forms.MenuItem
        Me.Menu_Test_Img = New System.Windows.Forms.MenuItem
        Me.Menu_Test_Kiosk = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.Img_OnOff = New System.Windows.Forms.ImageList(Me.components)
        Me.Print_Ricevuta = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.Timer_Ping = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Scatto = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Timer_Bak = New System.Windows.Forms.Timer(Me.components)
        Me.Pan_Printer = New System.Windows.Forms.Panel
        Me.Li_Printer = New System.Windows.Forms.ListView
        Me.Col_DataOra = New System.Windows.Forms.ColumnHeader
        Me.Col_Printer = New System.Windows.Forms.ColumnHeader
        Me.Col_Postazione = New System.Windows.Forms.ColumnHeader
        Me.Col_Cliente = New System.Windows.Forms.ColumnHeader
        Me.Col_Importo = New System.Windows.Forms.ColumnHeader
        Me.Col_Pagine = New System.Windows.Forms.ColumnHeader
        Me.Col_Info = New System.Windows.Forms.ColumnHeader
        Me.Split_Printer = New System.Windows.Forms.Splitter
        Me.Timer_msg = New System.Windows.Forms.Timer(Me.components)
        Me.Print_Pagina_Report = New System.Drawing.Printing.PrintDocument
        Me.pDoc = New System.Drawing.Printing.PrintDocument
        Me.Pan_Top.SuspendLayout()
        Me.Pan_Menu.SuspendLayout()
        CType(Me.StPan_User, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StPan_Licenza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StPan_Internet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StPan_Ip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StPan_Mac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_Postazione.SuspendLayout()
        Me.Pan_Server.SuspendLayout()
        CType(Me.SockLib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_Printer.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Top
        '
        Me.Pan_Top.Controls.Add(Me.Btn_Printer)
        Me.Pan_Top.Controls.Add(Me.Btn_Schede)
        Me.Pan_Top.Controls.Add(Me.Btn_Lista)
        Me.Pan_Top.Controls.Add(Me.Pan_Menu)
        Me.Pan_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Top.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Top.Name = "Pan_Top"
        Me.Pan_Top.Size = New System.Drawing.Size(882, 80)
        Me.Pan_Top.TabIndex = 1
        '
        'Btn_Printer
        '
        Me.Btn_Printer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Printer.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Printer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Printer.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Printer.ForeColor = System.Drawing.Color.Black
        Me.Btn_Printer.Gradient_Color = System.Drawing.Color.ForestGreen
        Me.Btn_Printer.Gradient_OverColor = System.Drawing.Color.LimeGreen
        Me.Btn_Printer.Image = CType(resources.GetObject("Btn_Printer.Image"), System.Drawing.Image)
        Me.Btn_Printer.Image_Disable = Nothing
        Me.Btn_Printer.Location = New System.Drawing.Point(845, 55)
        Me.Btn_Printer.Name = "Btn_Printer"
        Me.Btn_Printer.Size = New System.Drawing.Size(30, 20)
        Me.Btn_Printer.TabIndex = 56
        Me.Btn_Printer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Schede
        '
        Me.Btn_Schede.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Schede.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Schede.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Schede.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Schede.ForeColor = System.Drawing.Color.Black
        Me.Btn_Schede.Gradient_Color = System.Drawing.Color.ForestGreen
        Me.Btn_Schede.Gradient_OverColor = System.Drawing.Color.LimeGreen
        Me.Btn_Schede.Image = CType(resources.GetObject("Btn_Schede.Image"), System.Drawing.Image)
        Me.Btn_Schede.Image_Disable = Nothing
        Me.Btn_Schede.Location = New System.Drawing.Point(845, 5)
        Me.Btn_Schede.Name = "Btn_Schede"
        Me.Btn_Schede.Size = New System.Drawing.Size(30, 20)
        Me.Btn_Schede.TabIndex = 54
        Me.Btn_Schede.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Lista
        '
        Me.Btn_Lista.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Lista.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Lista.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Lista.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Lista.ForeColor = System.Drawing.Color.Black
        Me.Btn_Lista.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Lista.Gradient_OverColor = System.Drawing.Color.DarkGray
        Me.Btn_Lista.Image = CType(resources.GetObject("Btn_Lista.Image"), System.Drawing.Image)
        Me.Btn_Lista.Image_Disable = Nothing
        Me.Btn_Lista.Location = New System.Drawing.Point(845, 30)
        Me.Btn_Lista.Name = "Btn_Lista"
        Me.Btn_Lista.Size = New System.Drawing.Size(30, 20)
        Me.Btn_Lista.TabIndex = 55
        Me.Btn_Lista.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pan_Menu
        '
        Me.Pan_Menu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Menu.Controls.Add(Me.Btn_Next)
        Me.Pan_Menu.Controls.Add(Me.Btn_Menu_Registro)
        Me.Pan_Menu.Controls.Add(Me.Btn_Menu_Cassa)
        Me.Pan_Menu.Controls.Add(Me.Btn_New_Servizio)
        Me.Pan_Menu.Controls.Add(Me.Btn_New_Prepagata)
        Me.Pan_Menu.Controls.Add(Me.Btn_New_Cliente)
        Me.Pan_Menu.Controls.Add(Me.Btn_Kiosk)
        Me.Pan_Menu.Controls.Add(Me.Btn_Back)
        Me.Pan_Menu.Controls.Add(Me.Btn_Stat)
        Me.Pan_Menu.Controls.Add(Me.Btn_Opzioni)
        Me.Pan_Menu.Controls.Add(Me.Btn_Clienti)
        Me.Pan_Menu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Menu.Location = New System.Drawing.Point(5, 5)
        Me.Pan_Menu.Name = "Pan_Menu"
        Me.Pan_Menu.Size = New System.Drawing.Size(830, 70)
        Me.Pan_Menu.TabIndex = 53
        '
        'Btn_Next
        '
        Me.Btn_Next.BorderCurvature = 0
        Me.Btn_Next.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Next.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Next.ForeColor = System.Drawing.Color.White
        Me.Btn_Next.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Next.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Next.Image = CType(resources.GetObject("Btn_Next.Image"), System.Drawing.Image)
        Me.Btn_Next.Image_Disable = Nothing
        Me.Btn_Next.Image_Width = 49
        Me.Btn_Next.Location = New System.Drawing.Point(770, 0)
        Me.Btn_Next.Name = "Btn_Next"
        Me.Btn_Next.Size = New System.Drawing.Size(20, 70)
        Me.Btn_Next.TabIndex = 57
        Me.Btn_Next.Visible = False
        '
        'Btn_Menu_Registro
        '
        Me.Btn_Menu_Registro.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Menu_Registro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Menu_Registro.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Menu_Registro.ForeColor = System.Drawing.Color.White
        Me.Btn_Menu_Registro.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Menu_Registro.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Menu_Registro.Image = CType(resources.GetObject("Btn_Menu_Registro.Image"), System.Drawing.Image)
        Me.Btn_Menu_Registro.Image_BackColor = System.Drawing.Color.Silver
        Me.Btn_Menu_Registro.Image_Disable = Nothing
        Me.Btn_Menu_Registro.Image_OverColor = System.Drawing.Color.LightGray
        Me.Btn_Menu_Registro.Image_Width = 53
        Me.Btn_Menu_Registro.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btn_Menu_Registro.Location = New System.Drawing.Point(405, 0)
        Me.Btn_Menu_Registro.Name = "Btn_Menu_Registro"
        Me.Btn_Menu_Registro.Size = New System.Drawing.Size(90, 70)
        Me.Btn_Menu_Registro.TabIndex = 56
        Me.Btn_Menu_Registro.Text = "Registro"
        Me.Btn_Menu_Registro.Visible = False
        '
        'Btn_Menu_Cassa
        '
        Me.Btn_Menu_Cassa.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Menu_Cassa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Menu_Cassa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Menu_Cassa.ForeColor = System.Drawing.Color.White
        Me.Btn_Menu_Cassa.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Menu_Cassa.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Menu_Cassa.Image = CType(resources.GetObject("Btn_Menu_Cassa.Image"), System.Drawing.Image)
        Me.Btn_Menu_Cassa.Image_BackColor = System.Drawing.Color.Silver
        Me.Btn_Menu_Cassa.Image_Disable = CType(resources.GetObject("Btn_Menu_Cassa.Image_Disable"), System.Drawing.Image)
        Me.Btn_Menu_Cassa.Image_OverColor = System.Drawing.Color.LightGray
        Me.Btn_Menu_Cassa.Image_Width = 53
        Me.Btn_Menu_Cassa.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btn_Menu_Cassa.Location = New System.Drawing.Point(310, 0)
        Me.Btn_Menu_Cassa.Name = "Btn_Menu_Cassa"
        Me.Btn_Menu_Cassa.Size = New System.Drawing.Size(90, 70)
        Me.Btn_Menu_Cassa.TabIndex = 55
        Me.Btn_Menu_Cassa.Text = "Cassa"
        Me.Btn_Menu_Cassa.Visible = False
        '
        'Btn_New_Servizio
        '
        Me.Btn_New_Servizio.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_New_Servizio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_New_Servizio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_New_Servizio.ForeColor = System.Drawing.Color.Black
        Me.Btn_New_Servizio.Image = CType(resources.GetObject("Btn_New_Servizio.Image"), System.Drawing.Image)
        Me.Btn_New_Servizio.Image_Disable = Nothing
        Me.Btn_New_Servizio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New_Servizio.Location = New System.Drawing.Point(595, 50)
        Me.Btn_New_Servizio.Name = "Btn_New_Servizio"
        Me.Btn_New_Servizio.Size = New System.Drawing.Size(170, 20)
        Me.Btn_New_Servizio.TabIndex = 54
        Me.Btn_New_Servizio.Text = " Avvio Nuovo Servizio"
        Me.Btn_New_Servizio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New_Servizio.Visible = False
        '
        'Btn_New_Prepagata
        '
        Me.Btn_New_Prepagata.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_New_Prepagata.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_New_Prepagata.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_New_Prepagata.ForeColor = System.Drawing.Color.Black
        Me.Btn_New_Prepagata.Image = CType(resources.GetObject("Btn_New_Prepagata.Image"), System.Drawing.Image)
        Me.Btn_New_Prepagata.Image_Disable = Nothing
        Me.Btn_New_Prepagata.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New_Prepagata.Location = New System.Drawing.Point(595, 25)
        Me.Btn_New_Prepagata.Name = "Btn_New_Prepagata"
        Me.Btn_New_Prepagata.Size = New System.Drawing.Size(170, 20)
        Me.Btn_New_Prepagata.TabIndex = 53
        Me.Btn_New_Prepagata.Text = " Vendita Prepagata"
        Me.Btn_New_Prepagata.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New_Prepagata.Visible = False
        '
        'Btn_New_Cliente
        '
        Me.Btn_New_Cliente.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_New_Cliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_New_Cliente.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_New_Cliente.ForeColor = System.Drawing.Color.Black
        Me.Btn_New_Cliente.Image = CType(resources.GetObject("Btn_New_Cliente.Image"), System.Drawing.Image)
        Me.Btn_New_Cliente.Image_Disable = Nothing
        Me.Btn_New_Cliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New_Cliente.Location = New System.Drawing.Point(595, 0)
        Me.Btn_New_Cliente.Name = "Btn_New_Cliente"
        Me.Btn_New_Cliente.Size = New System.Drawing.Size(170, 20)
        Me.Btn_New_Cliente.TabIndex = 52
        Me.Btn_New_Cliente.Text = " Crea Nuovo Cliente"
        Me.Btn_New_Cliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New_Cliente.Visible = False
        '
        'Btn_Kiosk
        '
        Me.Btn_Kiosk.BackColor = System.Drawing.SystemColors.Control
        Me.Btn_Kiosk.BorderCurvature = 0
        Me.Btn_Kiosk.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Kiosk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Kiosk.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Kiosk.ForeColor = System.Drawing.Color.White
        Me.Btn_Kiosk.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Kiosk.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Kiosk.Image = CType(resources.GetObject("Btn_Kiosk.Image"), System.Drawing.Image)
        Me.Btn_Kiosk.Image_BackColor = System.Drawing.Color.Silver
        Me.Btn_Kiosk.Image_Disable = Nothing
        Me.Btn_Kiosk.Image_OverColor = System.Drawing.Color.LightGray
        Me.Btn_Kiosk.Image_Width = 53
        Me.Btn_Kiosk.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btn_Kiosk.Location = New System.Drawing.Point(500, 0)
        Me.Btn_Kiosk.Name = "Btn_Kiosk"
        Me.Btn_Kiosk.Size = New System.Drawing.Size(90, 70)
        Me.Btn_Kiosk.TabIndex = 51
        Me.Btn_Kiosk.Text = "Avvia Kiosk"
        Me.Btn_Kiosk.Visible = False
        '
        'Btn_Back
        '
        Me.Btn_Back.BorderCurvature = 0
        Me.Btn_Back.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Back.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Back.ForeColor = System.Drawing.Color.White
        Me.Btn_Back.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Back.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Back.Image = CType(resources.GetObject("Btn_Back.Image"), System.Drawing.Image)
        Me.Btn_Back.Image_Disable = Nothing
        Me.Btn_Back.Image_Width = 49
        Me.Btn_Back.Location = New System.Drawing.Point(0, 0)
        Me.Btn_Back.Name = "Btn_Back"
        Me.Btn_Back.Size = New System.Drawing.Size(20, 70)
        Me.Btn_Back.TabIndex = 50
        Me.Btn_Back.Visible = False
        '
        'Btn_Stat
        '
        Me.Btn_Stat.BackColor = System.Drawing.SystemColors.Control
        Me.Btn_Stat.BorderCurvature = 0
        Me.Btn_Stat.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Stat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Stat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Stat.ForeColor = System.Drawing.Color.White
        Me.Btn_Stat.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Stat.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Stat.Image = CType(resources.GetObject("Btn_Stat.Image"), System.Drawing.Image)
        Me.Btn_Stat.Image_BackColor = System.Drawing.Color.Silver
        Me.Btn_Stat.Image_Disable = Nothing
        Me.Btn_Stat.Image_OverColor = System.Drawing.Color.LightGray
        Me.Btn_Stat.Image_Width = 53
        Me.Btn_Stat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btn_Stat.Location = New System.Drawing.Point(215, 0)
        Me.Btn_Stat.Name = "Btn_Stat"
        Me.Btn_Stat.Size = New System.Drawing.Size(90, 70)
        Me.Btn_Stat.TabIndex = 48
        Me.Btn_Stat.Text = "Statistiche"
        Me.Btn_Stat.Visible = False
        '
        'Btn_Opzioni
        '
        Me.Btn_Opzioni.BackColor = System.Drawing.SystemColors.Control
        Me.Btn_Opzioni.BorderCurvature = 0
        Me.Btn_Opzioni.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Opzioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Opzioni.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Opzioni.ForeColor = System.Drawing.Color.White
        Me.Btn_Opzioni.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Opzioni.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Opzioni.Image = CType(resources.GetObject("Btn_Opzioni.Image"), System.Drawing.Image)
        Me.Btn_Opzioni.Image_BackColor = System.Drawing.Color.Silver
        Me.Btn_Opzioni.Image_Disable = Nothing
        Me.Btn_Opzioni.Image_OverColor = System.Drawing.Color.LightGray
        Me.Btn_Opzioni.Image_Width = 53
        Me.Btn_Opzioni.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btn_Opzioni.Location = New System.Drawing.Point(120, 0)
        Me.Btn_Opzioni.Name = "Btn_Opzioni"
        Me.Btn_Opzioni.Size = New System.Drawing.Size(90, 70)
        Me.Btn_Opzioni.TabIndex = 49
        Me.Btn_Opzioni.Text = "Opzioni"
        Me.Btn_Opzioni.Visible = False
        '
        'Btn_Clienti
        '
        Me.Btn_Clienti.BackColor = System.Drawing.SystemColors.Control
        Me.Btn_Clienti.BorderCurvature = 0
        Me.Btn_Clienti.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Clienti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Clienti.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Clienti.ForeColor = System.Drawing.Color.White
        Me.Btn_Clienti.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Clienti.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Clienti.Image = CType(resources.GetObject("Btn_Clienti.Image"), System.Drawing.Image)
        Me.Btn_Clienti.Image_BackColor = System.Drawing.Color.Silver
        Me.Btn_Clienti.Image_Disable = Nothing
        Me.Btn_Clienti.Image_OverColor = System.Drawing.Color.LightGray
        Me.Btn_Clienti.Image_Width = 53
        Me.Btn_Clienti.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btn_Clienti.Location = New System.Drawing.Point(25, 0)
        Me.Btn_Clienti.Name = "Btn_Clienti"
        Me.Btn_Clienti.Size = New System.Drawing.Size(90, 70)
        Me.Btn_Clienti.TabIndex = 47
        Me.Btn_Clienti.Text = "Clienti"
        Me.Btn_Clienti.Visible = False
        '
        'Column1
        '
        Column1.Text = "Column"
        '
        'Column2
        '
        Column2.Text = "Column"
        '
        'Column3
        '
        Column3.Text = "Column"
        '
        'Uc_Colonne1
        '
        Me.Uc_Colonne1.Columns.Add(Column1)
        Me.Uc_Colonne1.Columns.Add(Column2)
        Me.Uc_Colonne1.Columns.Add(Column3)
        Me.Uc_Colonne1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Uc_Colonne1.Location = New System.Drawing.Point(5, 5)
        Me.Uc_Colonne1.Name = "Uc_Colonne1"
        Me.Uc_Colonne1.Size = New System.Drawing.Size(345, 20)
        Me.Uc_Colonne1.TabIndex = 3
        Me.Uc_Colonne1.Text = "Uc_Colonne1"
        '
        'StBar
        '
        Me.StBar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StBar.Location = New System.Drawing.Point(0, 332)
        Me.StBar.Name = "StBar"
        Me.StBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StPan_User, Me.StPan_Licenza, Me.StPan_Internet, Me.StPan_Ip, Me.StPan_Mac})
        Me.StBar.ShowPanels = True
        Me.StBar.Size = New System.Drawing.Size(882, 22)
        Me.StBar.TabIndex = 25
        Me.StBar.Text = "StatusBar1"
        '
        'StPan_User
        '
        Me.StPan_User.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StPan_User.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StPan_User.Text = "Server Bloccato"
        Me.StPan_User.Width = 103
        '
        'StPan_Licenza
        '
        Me.StPan_Licenza.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StPan_Licenza.Width = 629
        '
        'StPan_Internet
        '
        Me.StPan_Internet.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StPan_Internet.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StPan_Internet.Text = "Internet"
        Me.StPan_Internet.Width = 61
        '
        'StPan_Ip
        '
        Me.StPan_Ip.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StPan_Ip.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StPan_Ip.Text = "Ip:"
        Me.StPan_Ip.Width = 31
        '
        'StPan_Mac
        '
        Me.StPan_Mac.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StPan_Mac.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StPan_Mac.Text = "Mac:"
        Me.StPan_Mac.Width = 42
        '
        'Pan_Postazione
        '
        Me.Pan_Postazione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_Postazione.Controls.Add(Me.Pan_Server)
        Me.Pan_Postazione.Controls.Add(Me.Split_Service)
        Me.Pan_Postazione.Controls.Add(Me.Pan_Servizi)
        Me.Pan_Postazione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pan_Postazione.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Postazione.Location = New System.Drawing.Point(0, 80)
        Me.Pan_Postazione.Name = "Pan_Postazione"
        Me.Pan_Postazione.Size = New System.Drawing.Size(882, 152)
        Me.Pan_Postazione.TabIndex = 26
        '
        'Pan_Server
        '
        Me.Pan_Server.Controls.Add(Me.SockLib)
        Me.Pan_Server.Controls.Add(Me.Pan_Sch)
        Me.Pan_Server.Controls.Add(Me.Uc_Colonne1)
        Me.Pan_Server.Controls.Add(Me.Pan_List)
        Me.Pan_Server.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pan_Server.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Server.Name = "Pan_Server"
        Me.Pan_Server.Size = New System.Drawing.Size(675, 148)
        Me.Pan_Server.TabIndex = 6
        '
        'SockLib
        '
        Me.SockLib.ContainingControl = Me
        Me.SockLib.Location = New System.Drawing.Point(197, 64)
        Me.SockLib.Name = "SockLib"
        Me.SockLib.OcxState = CType(resources.GetObject("SockLib.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SockLib.Size = New System.Drawing.Size(280, 20)
        Me.SockLib.TabIndex = 4
        '
        'Pan_Sch
        '
        Me.Pan_Sch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Pan_Sch.AutoScroll = True
        Me.Pan_Sch.Location = New System.Drawing.Point(5, 30)
        Me.Pan_Sch.Name = "Pan_Sch"
        Me.Pan_Sch.Size = New System.Drawing.Size(665, 39)
        Me.Pan_Sch.TabIndex = 2
        '
        'Pan_List
        '
        Me.Pan_List.AutoScroll = True
        Me.Pan_List.Location = New System.Drawing.Point(5, 85)
        Me.Pan_List.Name = "Pan_List"
        Me.Pan_List.Size = New System.Drawing.Size(665, 35)
        Me.Pan_List.TabIndex = 1
        '
        'Split_Service
        '
        Me.Split_Service.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Split_Service.Dock = System.Windows.Forms.DockStyle.Right
        Me.Split_Service.Location = New System.Drawing.Point(675, 0)
        Me.Split_Service.Name = "Split_Service"
        Me.Split_Service.Size = New System.Drawing.Size(3, 148)
        Me.Split_Service.TabIndex = 17
        Me.Split_Service.TabStop = False
        Me.Split_Service.Visible = False
        '
        'Pan_Servizi
        '
        Me.Pan_Servizi.Dock = System.Windows.Forms.DockStyle.Right
        Me.Pan_Servizi.Location = New System.Drawing.Point(678, 0)
        Me.Pan_Servizi.Name = "Pan_Servizi"
        Me.Pan_Servizi.Size = New System.Drawing.Size(200, 148)
        Me.Pan_Servizi.TabIndex = 16
        Me.Pan_Servizi.Visible = False
        '
        'Pan_Printer_2
        '
        Me.Pan_Printer_2.AutoScroll = True
        Me.Pan_Printer_2.Location = New System.Drawing.Point(240, 30)
        Me.Pan_Printer_2.Name = "Pan_Printer_2"
        Me.Pan_Printer_2.Size = New System.Drawing.Size(200, 55)
        Me.Pan_Printer_2.TabIndex = 14
        Me.Pan_Printer_2.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_File, Me.Menu_Strumenti, Me.MenuItem8, Me.MenuItem10, Me.Menu_Print, Me.menu_gest_wifi, Me.MenuItem4, Me.Menu_Test})
        '
        'Menu_File
        '
        Me.Menu_File.Index = 0
        Me.Menu_File.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.Menu_File_Exit, Me.Menu_File_Disconnetti, Me.MenuItem17})
        Me.Menu_File.Text = "File"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "-"
        '
        'Menu_File_Exit
        '
        Me.Menu_File_Exit.Index = 1
        Me.Menu_File_Exit.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.Menu_File_Exit.Text = "Esci"
        '
        'Menu_File_Disconnetti
        '
        Me.Menu_File_Disconnetti.Index = 2
        Me.Menu_File_Disconnetti.Text = "Disconnetti"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 3
        Me.MenuItem17.Text = "tester"
        Me.MenuItem17.Visible = False
        '
        'Menu_Strumenti
        '
        Me.Menu_Strumenti.Index = 1
        Me.Menu_Strumenti.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Strumenti_Registro, Me.Menu_Strumenti_Cassa, Me.MenuItem9, Me.Menu_Strumenti_Postazione, Me.Menu_strumenti_walletgardern, Me.Menu_Strumenti_Aggiorna, Me.Menu_Strumenti_Scommesse, Me.MenuItem7, Me.Menu_Strumenti_Formatta, Me.Menu_Strumenti_Pin, Me.Menu_Strumenti_Pin_Line, Me.Menu_Strumenti_Opzioni, Me.Menu_Strumenti_MsgAutp, Me.MenuItem12, Me.Menu_Strumenti_ImpoPostazioni, Me.Menu_Strumenti_FlashStart, Me.Menu_Strumenti_ImpoStampanti})
        Me.Menu_Strumenti.Text = "Strumenti"
        '
        'Menu_Strumenti_Registro
        '
        Me.Menu_Strumenti_Registro.Index = 0
        Me.Menu_Strumenti_Registro.Text = "Registro..."
        '
        'Menu_Strumenti_Cassa
        '
        Me.Menu_Strumenti_Cassa.Index = 1
        Me.Menu_Strumenti_Cassa.Text = "Cassa..."
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 2
        Me.MenuItem9.Text = "-"
        '
        'Menu_Strumenti_Postazione
        '
        Me.Menu_Strumenti_Postazione.Index = 3
        Me.Menu_Strumenti_Postazione.Text = "Personalizza Aspetto Postazione..."
        '
        'Menu_strumenti_walletgardern
        '
        Me.Menu_strumenti_walletgardern.Index = 4
        Me.Menu_strumenti_walletgardern.Text = "Personalizza Wallet Garden"
        Me.Menu_strumenti_walletgardern.Visible = False
        '
        'Menu_Strumenti_Aggiorna
        '
        Me.Menu_Strumenti_Aggiorna.Index = 5
        Me.Menu_Strumenti_Aggiorna.Text = "Aggiorna Postazioni"
        Me.Menu_Strumenti_Aggiorna.Visible = False
        '
        'Menu_Strumenti_Scommesse
        '
        Me.Menu_Strumenti_Scommesse.Index = 6
        Me.Menu_Strumenti_Scommesse.Text = "Modulo Scommese..."
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 7
        Me.MenuItem7.Text = "-"
        '
        'Menu_Strumenti_Formatta
        '
        Me.Menu_Strumenti_Formatta.Index = 8
        Me.Menu_Strumenti_Formatta.Text = "Formatta Smart Card"
        '
        'Menu_Strumenti_Pin
        '
        Me.Menu_Strumenti_Pin.Index = 9
        Me.Menu_Strumenti_Pin.Text = "Modifica Pin Smart Card..."
        Me.Menu_Strumenti_Pin.Visible = False
        '
        'Menu_Strumenti_Pin_Line
        '
        Me.Menu_Strumenti_Pin_Line.Index = 10
        Me.Menu_Strumenti_Pin_Line.Text = "-"
        '
        'Menu_Strumenti_Opzioni
        '
        Me.Menu_Strumenti_Opzioni.Index = 11
        Me.Menu_Strumenti_Opzioni.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.Menu_Strumenti_Opzioni.Text = "Opzioni..."
        '
        'Menu_Strumenti_MsgAutp
        '
        Me.Menu_Strumenti_MsgAutp.Index = 12
        Me.Menu_Strumenti_MsgAutp.Text = "Messaggio automatico"
        Me.Menu_Strumenti_MsgAutp.Visible = False
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 13
        Me.MenuItem12.Text = "-"
        '
        'Menu_Strumenti_ImpoPostazioni
        '
        Me.Menu_Strumenti_ImpoPostazioni.Index = 14
        Me.Menu_Strumenti_ImpoPostazioni.Text = "Shutdown Manager"
        '
        'Menu_Strumenti_FlashStart
        '
        Me.Menu_Strumenti_FlashStart.Index = 15
        Me.Menu_Strumenti_FlashStart.Text = "Modulo FlashStart"
        '
        'Menu_Strumenti_ImpoStampanti
        '
        Me.Menu_Strumenti_ImpoStampanti.Index = 16
        Me.Menu_Strumenti_ImpoStampanti.Text = "Gestione Stampanti"
        Me.Menu_Strumenti_ImpoStampanti.Visible = False
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 2
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_New_User, Me.Menu_New_Cliente, Me.MenuItem1, Me.Menu_New_Sicurezza, Me.Menu_New_Tariffa, Me.Menu_New_Abbonamento, Me.Menu_File_New_HappyHour, Me.Menu_File_New_Programmi, Me.Menu_New_Servizi, Me.Menu_File_New_Gruppi})
        Me.MenuItem8.Text = "Crea"
        '
        'Menu_New_User
        '
        Me.Menu_New_User.Index = 0
        Me.Menu_New_User.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.Menu_New_User.Text = "Utente Server..."
        '
        'Menu_New_Cliente
        '
        Me.Menu_New_Cliente.Index = 1
        Me.Menu_New_Cliente.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.Menu_New_Cliente.Text = "Cliente..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        '
        'Menu_New_Sicurezza
        '
        Me.Menu_New_Sicurezza.Index = 3
        Me.Menu_New_Sicurezza.Shortcut = System.Windows.Forms.Shortcut.CtrlI
        Me.Menu_New_Sicurezza.Text = "Impostazione di Sicurezza..."
        '
        'Menu_New_Tariffa
        '
        Me.Menu_New_Tariffa.Index = 4
        Me.Menu_New_Tariffa.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me.Menu_New_Tariffa.Text = "Tariffa..."
        '
        'Menu_New_Abbonamento
        '
        Me.Menu_New_Abbonamento.Index = 5
        Me.Menu_New_Abbonamento.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.Menu_New_Abbonamento.Text = "Abbonamento..."
        '
        'Menu_File_New_HappyHour
        '
        Me.Menu_File_New_HappyHour.Index = 6
        Me.Menu_File_New_HappyHour.Shortcut = System.Windows.Forms.Shortcut.CtrlH
        Me.Menu_File_New_HappyHour.Text = "Happy Hour..."
        '
        'Menu_File_New_Programmi
        '
        Me.Menu_File_New_Programmi.Index = 7
        Me.Menu_File_New_Programmi.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.Menu_File_New_Programmi.Text = "Programmi..."
        Me.Menu_File_New_Programmi.Visible = False
        '
        'Menu_New_Servizi
        '
        Me.Menu_New_Servizi.Index = 8
        Me.Menu_New_Servizi.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.Menu_New_Servizi.Text = "Servizi..."
        '
        'Menu_File_New_Gruppi
        '
        Me.Menu_File_New_Gruppi.Index = 9
        Me.Menu_File_New_Gruppi.Text = "Gruppi..."
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 3
        Me.MenuItem10.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Arc_User, Me.Menu_Arc_Clienti, Me.MenuItem13, Me.Menu_Arc_Sicurezza, Me.Menu_Arc_Tariffe, Me.Menu_Arc_Abbonamenti, Me.Menu_Arc_HappyHour, Me.Menu_Arc_Servizi, Me.Menu_File_Arc_Prepagate, Me.Menu_File_Arc_Disassocia_lPrepagate, Me.Menu_Arc_Gruppi, Me.Menu_Arc_Messaggi, Me.MenuItem15, Me.Menu_Arc_Stampe, Me.MenuItem19, Me.Menu_Arc_Statistiche})
        Me.MenuItem10.Text = "Archivi"
        '
        'Menu_Arc_User
        '
        Me.Menu_Arc_User.Index = 0
        Me.Menu_Arc_User.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftU
        Me.Menu_Arc_User.Text = "Utenti Server..."
        '
        'Menu_Arc_Clienti
        '
        Me.Menu_Arc_Clienti.Index = 1
        Me.Menu_Arc_Clienti.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftC
        Me.Menu_Arc_Clienti.Text = "Clienti..."
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 2
        Me.MenuItem13.Text = "-"
        '
        'Menu_Arc_Sicurezza
        '
        Me.Menu_Arc_Sicurezza.Index = 3
        Me.Menu_Arc_Sicurezza.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftI
        Me.Menu_Arc_Sicurezza.Text = "Impostazioni di Sicurezza..."
        '
        'Menu_Arc_Tariffe
        '
        Me.Menu_Arc_Tariffe.Index = 4
        Me.Menu_Arc_Tariffe.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftT
        Me.Menu_Arc_Tariffe.Text = "Tariffe..."
        '
        'Menu_Arc_Abbonamenti
        '
        Me.Menu_Arc_Abbonamenti.Index = 5
        Me.Menu_Arc_Abbonamenti.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftA
        Me.Menu_Arc_Abbonamenti.Text = "Abbonamenti..."
        '
        'Menu_Arc_HappyHour
        '
        Me.Menu_Arc_HappyHour.Index = 6
        Me.Menu_Arc_HappyHour.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftH
        Me.Menu_Arc_HappyHour.Text = "Happy Hour"
        '
        'Menu_Arc_Servizi
        '
        Me.Menu_Arc_Servizi.Index = 7
        Me.Menu_Arc_Servizi.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftS
        Me.Menu_Arc_Servizi.Text = "Servizi..."
        '
        'Menu_File_Arc_Prepagate
        '
        Me.Menu_File_Arc_Prepagate.Index = 8
        Me.Menu_File_Arc_Prepagate.Text = "Prepagate"
        '
        'Menu_File_Arc_Disassocia_lPrepagate
        '
        Me.Menu_File_Arc_Disassocia_lPrepagate.Index = 9
        Me.Menu_File_Arc_Disassocia_lPrepagate.Text = "Disassocia Prepagata"
        '
        'Menu_Arc_Gruppi
        '
        Me.Menu_Arc_Gruppi.Index = 10
        Me.Menu_Arc_Gruppi.Text = "Gruppi.."
        '
        'Menu_Arc_Messaggi
        '
        Me.Menu_Arc_Messaggi.Index = 11
        Me.Menu_Arc_Messaggi.Text = "Messaggi..."
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 12
        Me.MenuItem15.Text = "-"
        '
        'Menu_Arc_Stampe
        '
        Me.Menu_Arc_Stampe.Index = 13
        Me.Menu_Arc_Stampe.Text = "Stampe"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 14
        Me.MenuItem19.Text = "-"
        Me.MenuItem19.Visible = False
        '
        'Menu_Arc_Statistiche
        '
        Me.Menu_Arc_Statistiche.Index = 15
        Me.Menu_Arc_Statistiche.Text = "Statistiche"
        '
        'Menu_Print
        '
        Me.Menu_Print.Index = 4
        Me.Menu_Print.Text = "Stampanti"
        '
        'menu_gest_wifi
        '
        Me.menu_gest_wifi.Index = 5
        Me.menu_gest_wifi.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menu_nas_wifi, Me.menu_prepagata_wifi, Me.MenuItem5, Me.MenuItem11, Me.Menu_Wifi_Postazioni})
        Me.menu_gest_wifi.Text = "Gestione wifi"
        '
        'menu_nas_wifi
        '
        Me.menu_nas_wifi.Index = 0
        Me.menu_nas_wifi.Text = "Impostazioni Wi-Fi"
        Me.menu_nas_wifi.Visible = False
        '
        'menu_prepagata_wifi
        '
        Me.menu_prepagata_wifi.Index = 1
        Me.menu_prepagata_wifi.Text = "Vendita prepagata"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 2
        Me.MenuItem5.Text = "Archivio accessi"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 3
        Me.MenuItem11.Text = "Utenti nel db"
        '
        'Menu_Wifi_Postazioni
        '
        Me.Menu_Wifi_Postazioni.Index = 4
        Me.Menu_Wifi_Postazioni.Text = "Stato Postazioni"
        Me.Menu_Wifi_Postazioni.Visible = False
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Help_Licenza, Me.Menu_Help_Registra, Me.Menu_Help_AggiornaLicenza, Me.MenuItem6, Me.Menu_Help_Info, Me.Menu_Importa})
        Me.MenuItem4.Text = "?"
        '
        'Menu_Help_Licenza
        '
        Me.Menu_Help_Licenza.Index = 0
        Me.Menu_Help_Licenza.Text = "Licenza"
        Me.Menu_Help_Licenza.Visible = False
        '
        'Menu_Help_Registra
        '
        Me.Menu_Help_Registra.Index = 1
        Me.Menu_Help_Registra.Text = "Registra Software"
        '
        'Menu_Help_AggiornaLicenza
        '
        Me.Menu_Help_AggiornaLicenza.Index = 2
        Me.Menu_Help_AggiornaLicenza.Text = "Aggiorna Licenza"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "-"
        '
        'Menu_Help_Info
        '
        Me.Menu_Help_Info.Index = 4
        Me.Menu_Help_Info.Text = "Informazioni su Velritec.2008"
        '
        'Menu_Importa
        '
        Me.Menu_Importa.Index = 5
        Me.Menu_Importa.Text = "Importa Database"
        Me.Menu_Importa.Visible = False
        '
        'Menu_Test
        '
        Me.Menu_Test.Index = 7
        Me.Menu_Test.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Test_Img, Me.Menu_Test_Kiosk, Me.MenuItem2, Me.MenuItem14, Me.MenuItem16, Me.MenuItem18})
        Me.Menu_Test.Text = "test"
        Me.Menu_Test.Visible = False
        '
        'Menu_Test_Img
        '
        Me.Menu_Test_Img.Index = 0
        Me.Menu_Test_Img.Text = "Img"
        '
        'Menu_Test_Kiosk
        '
        Me.Menu_Test_Kiosk.Index = 1
        Me.Menu_Test_Kiosk.Text = "kiosk"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "mail"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 3
        Me.MenuItem14.Text = "Registrazione"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 4
        Me.MenuItem16.Text = "Leggi opt"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 5
        Me.MenuItem18.Text = "Statatistiche"
        '
        'Img_OnOff
        '
        Me.Img_OnOff.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.Img_OnOff.ImageSize = New System.Drawing.Size(12, 16)
        Me.Img_OnOff.ImageStream = CType(resources.GetObject("Img_OnOff.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Img_OnOff.TransparentColor = System.Drawing.Color.Transparent
        '
        'Timer_Ping
        '
        Me.Timer_Ping.Interval = 5000
        '
        'Timer_Scatto
        '
        Me.Timer_Scatto.Interval = 1000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Database Access| *.mdb"
        '
        'Timer_Bak
        '
        Me.Timer_Bak.Interval = 60000
        '
        'Pan_Printer
        '
        Me.Pan_Printer.Controls.Add(Me.Li_Printer)
        Me.Pan_Printer.Controls.Add(Me.Pan_Printer_2)
        Me.Pan_Printer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pan_Printer.Location = New System.Drawing.Point(0, 232)
        Me.Pan_Printer.Name = "Pan_Printer"
        Me.Pan_Printer.Size = New System.Drawing.Size(882, 100)
        Me.Pan_Printer.TabIndex = 27
        '
        'Li_Printer
        '
        Me.Li_Printer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_DataOra, Me.Col_Printer, Me.Col_Postazione, Me.Col_Cliente, Me.Col_Importo, Me.Col_Pagine, Me.Col_Info})
        Me.Li_Printer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Li_Printer.GridLines = True
        Me.Li_Printer.Location = New System.Drawing.Point(0, 0)
        Me.Li_Printer.Name = "Li_Printer"
        Me.Li_Printer.Size = New System.Drawing.Size(882, 100)
        Me.Li_Printer.TabIndex = 0
        Me.Li_Printer.View = System.Windows.Forms.View.Details
        '
        'Col_DataOra
        '
        Me.Col_DataOra.Text = "Data Ora"
        Me.Col_DataOra.Width = 100
        '
        'Col_Printer
        '
        Me.Col_Printer.Text = "Stampante"
        Me.Col_Printer.Width = 120
        '
        'Col_Postazione
        '
        Me.Col_Postazione.Text = "Postazione"
        Me.Col_Postazione.Width = 120
        '
        'Col_Cliente
        '
        Me.Col_Cliente.Text = "Cliente"
        Me.Col_Cliente.Width = 120
        '
        'Col_Importo
        '
        Me.Col_Importo.Text = "Importo"
        Me.Col_Importo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Importo.Width = 70
        '
        'Col_Pagine
        '
        Me.Col_Pagine.Text = "Pag"
        Me.Col_Pagine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Pagine.Width = 50
        '
        'Col_Info
        '
        Me.Col_Info.Text = "Descrizione Stampa"
        Me.Col_Info.Width = 150
        '
        'Split_Printer
        '
        Me.Split_Printer.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Split_Printer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Split_Printer.Location = New System.Drawing.Point(0, 229)
        Me.Split_Printer.Name = "Split_Printer"
        Me.Split_Printer.Size = New System.Drawing.Size(882, 3)
        Me.Split_Printer.TabIndex = 28
        Me.Split_Printer.TabStop = False
        '
        'Timer_msg
        '
        Me.Timer_msg.Interval = 1000
        '
        'Fr_Home
        '
        Me.AllowDrop = True
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(882, 354)
        Me.Controls.Add(Me.Split_Printer)
        Me.Controls.Add(Me.Pan_Postazione)
        Me.Controls.Add(Me.Pan_Top)
        Me.Controls.Add(Me.Pan_Printer)
        Me.Controls.Add(Me.StBar)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "Fr_Home"
        Me.Pan_Top.ResumeLayout(False)
        Me.Pan_Menu.ResumeLayout(False)
        CType(Me.StPan_User, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StPan_Licenza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StPan_Internet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StPan_Ip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StPan_Mac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_Postazione.ResumeLayout(False)
        Me.Pan_Server.ResumeLayout(False)
        CType(Me.SockLib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_Printer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
