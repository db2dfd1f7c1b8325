Partial Class uc_postazione_sch
    Inherits System.Windows.Forms.UserControl

#Region " Codice generato da Progettazione Windows Form "

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Pic_Uid As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_SmartCard As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Prepagate As System.Windows.Forms.PictureBox
    Friend WithEvents L_Titolo_Extra As System.Windows.Forms.Label
    Friend WithEvents L_Titolo_Fine As System.Windows.Forms.Label
    Friend WithEvents L_Titolo_Inizio As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CMenu_Sblocco As System.Windows.Forms.ContextMenu
    Friend WithEvents ImgList_Login As System.Windows.Forms.ImageList
    Friend WithEvents Pic_Sblocco As System.Windows.Forms.PictureBox
    Friend WithEvents Pan As FxPanel
    Friend WithEvents L_Extra As System.Windows.Forms.Label
    Friend WithEvents L_Titolo_Introito As System.Windows.Forms.Label
    Friend WithEvents L_Info As System.Windows.Forms.Label
    Friend WithEvents Btn_Manutenzione As VelriTec.FxButton
    Friend WithEvents L_Saldo As System.Windows.Forms.Label
    Friend WithEvents Btn_Sblocca As VelriTec.FxButton
    Friend WithEvents Btn_Cassa As VelriTec.FxButton
    Friend WithEvents Menu_Chiudi_Spegni As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Chiudi_Reboot As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Manutenzione_Processi As System.Windows.Forms.MenuItem
    Friend WithEvents L_Fine As System.Windows.Forms.Label
    Friend WithEvents L_Titolo_Saldo As System.Windows.Forms.Label
    Friend WithEvents L_Inizio As System.Windows.Forms.Label
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents Menu_Manutenzione_Aggiorna As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Avvia As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Manutenzione_Elimina As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CMenu_Manutenzione As System.Windows.Forms.ContextMenu
    Friend WithEvents CMenu_Chiudi As System.Windows.Forms.ContextMenu
    Friend WithEvents L_Durata As System.Windows.Forms.Label
    Friend WithEvents Btn_Chiudi As FxButton
    Friend WithEvents L_Titolo_Durata As System.Windows.Forms.Label
    Friend WithEvents Menu_Sblocco_Admin As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Chiudi_Chiudi As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents L_Next As System.Windows.Forms.Label
    Friend WithEvents Menu_Manutenzione_Manutenzione As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Sblocco_Cliente As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Manutenzione_Messaggio As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Sblocco_Blocca As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Sblocco_Scheda As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Sblocco_Ricarica As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Sblocco_Sicurezza_Off As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Sblocco_Sicurezza_On As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Sblocco_NewCli As System.Windows.Forms.MenuItem
    Friend WithEvents L_Introito As System.Windows.Forms.Label
    Friend WithEvents Menu_Sblocco_Tempo_Esteso As System.Windows.Forms.MenuItem

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(uc_postazione_sch))
        Me.Menu_Sblocco_Admin = New System.Windows.Forms.MenuItem
        Me.Pic_Uid = New System.Windows.Forms.PictureBox
        Me.Pic_SmartCard = New System.Windows.Forms.PictureBox
        Me.Pic_Prepagate = New System.Windows.Forms.PictureBox
        Me.L_Extra = New System.Windows.Forms.Label
        Me.L_Saldo = New System.Windows.Forms.Label
        Me.L_Fine = New System.Windows.Forms.Label
        Me.L_Inizio = New System.Windows.Forms.Label
        Me.L_Titolo_Extra = New System.Windows.Forms.Label
        Me.L_Titolo_Saldo = New System.Windows.Forms.Label
        Me.L_Titolo_Fine = New System.Windows.Forms.Label
        Me.L_Titolo_Inizio = New System.Windows.Forms.Label
        Me.Menu_Sblocco_Cliente = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Btn_Cassa = New VelriTec.FxButton(Me.components)
        Me.Btn_Chiudi = New VelriTec.FxButton(Me.components)
        Me.CMenu_Chiudi = New System.Windows.Forms.ContextMenu
        Me.Menu_Chiudi_Chiudi = New System.Windows.Forms.MenuItem
        Me.Menu_Chiudi_Spegni = New System.Windows.Forms.MenuItem
        Me.Menu_Chiudi_Reboot = New System.Windows.Forms.MenuItem
        Me.Btn_Sblocca = New VelriTec.FxButton(Me.components)
        Me.CMenu_Sblocco = New System.Windows.Forms.ContextMenu
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.Menu_Sblocco_Blocca = New System.Windows.Forms.MenuItem
        Me.Menu_Sblocco_Scheda = New System.Windows.Forms.MenuItem
        Me.Menu_Sblocco_Ricarica = New System.Windows.Forms.MenuItem
        Me.Menu_Sblocco_NewCli = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.Menu_Sblocco_Sicurezza_Off = New System.Windows.Forms.MenuItem
        Me.Menu_Sblocco_Sicurezza_On = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.Menu_Sblocco_Tempo_Esteso = New System.Windows.Forms.MenuItem
        Me.Btn_Manutenzione = New VelriTec.FxButton(Me.components)
        Me.CMenu_Manutenzione = New System.Windows.Forms.ContextMenu
        Me.Menu_Manutenzione_Manutenzione = New System.Windows.Forms.MenuItem
        Me.Menu_Manutenzione_Messaggio = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Menu_Manutenzione_Processi = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.Menu_Manutenzione_Aggiorna = New System.Windows.Forms.MenuItem
        Me.Menu_Manutenzione_Elimina = New System.Windows.Forms.MenuItem
        Me.L_Info = New System.Windows.Forms.Label
        Me.L_Nome = New System.Windows.Forms.Label
        Me.ImgList_Login = New System.Windows.Forms.ImageList(Me.components)
        Me.Pan = New VelriTec.FxPanel
        Me.L_Next = New System.Windows.Forms.Label
        Me.Pic_Sblocco = New System.Windows.Forms.PictureBox
        Me.L_Titolo_Introito = New System.Windows.Forms.Label
        Me.L_Titolo_Durata = New System.Windows.Forms.Label
        Me.L_Durata = New System.Windows.Forms.Label
        Me.L_Introito = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Menu_Avvia = New System.Windows.Forms.MenuItem
        Me.Pan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Menu_Sblocco_Admin
        '
        Me.Menu_Sblocco_Admin.Index = 1
        Me.Menu_Sblocco_Admin.Text = "Sblocco Amministratore"
        '
        'Pic_Uid
        '
        Me.Pic_Uid.BackColor = System.Drawing.Color.White
        Me.Pic_Uid.Image = CType(resources.GetObject("Pic_Uid.Image"), System.Drawing.Image)
        Me.Pic_Uid.Location = New System.Drawing.Point(5, 65)
        Me.Pic_Uid.Name = "Pic_Uid"
        Me.Pic_Uid.Size = New System.Drawing.Size(20, 19)
        Me.Pic_Uid.TabIndex = 34
        Me.Pic_Uid.TabStop = False
        '
        'Pic_SmartCard
        '
        Me.Pic_SmartCard.BackColor = System.Drawing.Color.White
        Me.Pic_SmartCard.Image = CType(resources.GetObject("Pic_SmartCard.Image"), System.Drawing.Image)
        Me.Pic_SmartCard.Location = New System.Drawing.Point(5, 43)
        Me.Pic_SmartCard.Name = "Pic_SmartCard"
        Me.Pic_SmartCard.Size = New System.Drawing.Size(20, 19)
        Me.Pic_SmartCard.TabIndex = 33
        Me.Pic_SmartCard.TabStop = False
        '
        'Pic_Prepagate
        '
        Me.Pic_Prepagate.BackColor = System.Drawing.Color.White
        Me.Pic_Prepagate.Image = CType(resources.GetObject("Pic_Prepagate.Image"), System.Drawing.Image)
        Me.Pic_Prepagate.Location = New System.Drawing.Point(5, 21)
        Me.Pic_Prepagate.Name = "Pic_Prepagate"
        Me.Pic_Prepagate.Size = New System.Drawing.Size(20, 19)
        Me.Pic_Prepagate.TabIndex = 32
        Me.Pic_Prepagate.TabStop = False
        '
        'L_Extra
        '
        Me.L_Extra.BackColor = System.Drawing.Color.White
        Me.L_Extra.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Extra.Location = New System.Drawing.Point(95, 95)
        Me.L_Extra.Name = "L_Extra"
        Me.L_Extra.Size = New System.Drawing.Size(110, 14)
        Me.L_Extra.TabIndex = 12
        Me.L_Extra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Saldo
        '
        Me.L_Saldo.BackColor = System.Drawing.Color.White
        Me.L_Saldo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Saldo.Location = New System.Drawing.Point(95, 80)
        Me.L_Saldo.Name = "L_Saldo"
        Me.L_Saldo.Size = New System.Drawing.Size(110, 14)
        Me.L_Saldo.TabIndex = 11
        Me.L_Saldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Fine
        '
        Me.L_Fine.BackColor = System.Drawing.Color.White
        Me.L_Fine.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Fine.Location = New System.Drawing.Point(95, 50)
        Me.L_Fine.Name = "L_Fine"
        Me.L_Fine.Size = New System.Drawing.Size(110, 14)
        Me.L_Fine.TabIndex = 10
        Me.L_Fine.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Inizio
        '
        Me.L_Inizio.BackColor = System.Drawing.Color.White
        Me.L_Inizio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Inizio.Location = New System.Drawing.Point(95, 20)
        Me.L_Inizio.Name = "L_Inizio"
        Me.L_Inizio.Size = New System.Drawing.Size(110, 14)
        Me.L_Inizio.TabIndex = 9
        Me.L_Inizio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Titolo_Extra
        '
        Me.L_Titolo_Extra.BackColor = System.Drawing.Color.Transparent
        Me.L_Titolo_Extra.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo_Extra.ForeColor = System.Drawing.Color.Black
        Me.L_Titolo_Extra.Location = New System.Drawing.Point(35, 95)
        Me.L_Titolo_Extra.Name = "L_Titolo_Extra"
        Me.L_Titolo_Extra.Size = New System.Drawing.Size(57, 15)
        Me.L_Titolo_Extra.TabIndex = 8
        Me.L_Titolo_Extra.Text = "Extra:"
        Me.L_Titolo_Extra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Titolo_Saldo
        '
        Me.L_Titolo_Saldo.BackColor = System.Drawing.Color.Transparent
        Me.L_Titolo_Saldo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo_Saldo.ForeColor = System.Drawing.Color.Black
        Me.L_Titolo_Saldo.Location = New System.Drawing.Point(35, 80)
        Me.L_Titolo_Saldo.Name = "L_Titolo_Saldo"
        Me.L_Titolo_Saldo.Size = New System.Drawing.Size(57, 15)
        Me.L_Titolo_Saldo.TabIndex = 7
        Me.L_Titolo_Saldo.Text = "Saldo:"
        Me.L_Titolo_Saldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Titolo_Fine
        '
        Me.L_Titolo_Fine.BackColor = System.Drawing.Color.Transparent
        Me.L_Titolo_Fine.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo_Fine.ForeColor = System.Drawing.Color.Black
        Me.L_Titolo_Fine.Location = New System.Drawing.Point(35, 50)
        Me.L_Titolo_Fine.Name = "L_Titolo_Fine"
        Me.L_Titolo_Fine.Size = New System.Drawing.Size(57, 15)
        Me.L_Titolo_Fine.TabIndex = 6
        Me.L_Titolo_Fine.Text = "Fine:"
        Me.L_Titolo_Fine.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Titolo_Inizio
        '
        Me.L_Titolo_Inizio.BackColor = System.Drawing.Color.Transparent
        Me.L_Titolo_Inizio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo_Inizio.ForeColor = System.Drawing.Color.Black
        Me.L_Titolo_Inizio.Location = New System.Drawing.Point(35, 20)
        Me.L_Titolo_Inizio.Name = "L_Titolo_Inizio"
        Me.L_Titolo_Inizio.Size = New System.Drawing.Size(57, 15)
        Me.L_Titolo_Inizio.TabIndex = 5
        Me.L_Titolo_Inizio.Text = "Inizio:"
        Me.L_Titolo_Inizio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Menu_Sblocco_Cliente
        '
        Me.Menu_Sblocco_Cliente.Index = 0
        Me.Menu_Sblocco_Cliente.Text = "Sblocco da Anagrafica Clienti"
        '
        'Btn_Cassa
        '
        Me.Btn_Cassa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Cassa.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Cassa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Cassa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Cassa.ForeColor = System.Drawing.Color.Black
        Me.Btn_Cassa.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Cassa.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Cassa.Gradient_TickColor = System.Drawing.Color.Red
        Me.Btn_Cassa.Image = CType(resources.GetObject("Btn_Cassa.Image"), System.Drawing.Image)
        Me.Btn_Cassa.Image_Disable = CType(resources.GetObject("Btn_Cassa.Image_Disable"), System.Drawing.Image)
        Me.Btn_Cassa.Location = New System.Drawing.Point(215, 87)
        Me.Btn_Cassa.Name = "Btn_Cassa"
        Me.Btn_Cassa.Size = New System.Drawing.Size(25, 19)
        Me.Btn_Cassa.TabIndex = 109
        Me.Btn_Cassa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Btn_Cassa, "Cassa")
        '
        'Btn_Chiudi
        '
        Me.Btn_Chiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Chiudi.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Chiudi.ContextMenu = Me.CMenu_Chiudi
        Me.Btn_Chiudi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Chiudi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Chiudi.ForeColor = System.Drawing.Color.Black
        Me.Btn_Chiudi.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Chiudi.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Chiudi.Image = CType(resources.GetObject("Btn_Chiudi.Image"), System.Drawing.Image)
        Me.Btn_Chiudi.Image_Disable = CType(resources.GetObject("Btn_Chiudi.Image_Disable"), System.Drawing.Image)
        Me.Btn_Chiudi.Location = New System.Drawing.Point(215, 65)
        Me.Btn_Chiudi.Name = "Btn_Chiudi"
        Me.Btn_Chiudi.Size = New System.Drawing.Size(25, 19)
        Me.Btn_Chiudi.TabIndex = 106
        Me.Btn_Chiudi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Btn_Chiudi, "Chiudi InterBiblioClient")
        '
        'CMenu_Chiudi
        '
        Me.CMenu_Chiudi.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Chiudi_Chiudi, Me.Menu_Chiudi_Spegni, Me.Menu_Chiudi_Reboot, Me.Menu_Avvia})
        '
        'Menu_Chiudi_Chiudi
        '
        Me.Menu_Chiudi_Chiudi.Index = 0
        Me.Menu_Chiudi_Chiudi.Text = "Chiudi Client"
        '
        'Menu_Chiudi_Spegni
        '
        Me.Menu_Chiudi_Spegni.Index = 1
        Me.Menu_Chiudi_Spegni.Text = "Spegni Computer Postazione"
        '
        'Menu_Chiudi_Reboot
        '
        Me.Menu_Chiudi_Reboot.Index = 2
        Me.Menu_Chiudi_Reboot.Text = "Riavvia Computer Postazione"
        '
        'Btn_Sblocca
        '
        Me.Btn_Sblocca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Sblocca.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Sblocca.ContextMenu = Me.CMenu_Sblocco
        Me.Btn_Sblocca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Sblocca.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Sblocca.ForeColor = System.Drawing.Color.Black
        Me.Btn_Sblocca.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Sblocca.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Sblocca.Image = CType(resources.GetObject("Btn_Sblocca.Image"), System.Drawing.Image)
        Me.Btn_Sblocca.Image_Disable = CType(resources.GetObject("Btn_Sblocca.Image_Disable"), System.Drawing.Image)
        Me.Btn_Sblocca.Location = New System.Drawing.Point(215, 21)
        Me.Btn_Sblocca.Name = "Btn_Sblocca"
        Me.Btn_Sblocca.Size = New System.Drawing.Size(25, 19)
        Me.Btn_Sblocca.TabIndex = 102
        Me.Btn_Sblocca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Btn_Sblocca, "Sblocca")
        '
        'CMenu_Sblocco
        '
        Me.CMenu_Sblocco.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Sblocco_Cliente, Me.Menu_Sblocco_Admin, Me.MenuItem3, Me.Menu_Sblocco_Blocca, Me.Menu_Sblocco_Scheda, Me.Menu_Sblocco_Ricarica, Me.Menu_Sblocco_NewCli, Me.MenuItem4, Me.Menu_Sblocco_Sicurezza_Off, Me.Menu_Sblocco_Sicurezza_On, Me.MenuItem5, Me.Menu_Sblocco_Tempo_Esteso})
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'Menu_Sblocco_Blocca
        '
        Me.Menu_Sblocco_Blocca.Index = 3
        Me.Menu_Sblocco_Blocca.Text = "Blocca Navigazione"
        '
        'Menu_Sblocco_Scheda
        '
        Me.Menu_Sblocco_Scheda.Index = 4
        Me.Menu_Sblocco_Scheda.Text = "Scheda Cliente"
        '
        'Menu_Sblocco_Ricarica
        '
        Me.Menu_Sblocco_Ricarica.Index = 5
        Me.Menu_Sblocco_Ricarica.Text = "Ricarica Credito Cliente"
        '
        'Menu_Sblocco_NewCli
        '
        Me.Menu_Sblocco_NewCli.Index = 6
        Me.Menu_Sblocco_NewCli.Text = "Scheda Registrazione"
        Me.Menu_Sblocco_NewCli.Visible = False
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 7
        Me.MenuItem4.Text = "-"
        '
        'Menu_Sblocco_Sicurezza_Off
        '
        Me.Menu_Sblocco_Sicurezza_Off.Index = 8
        Me.Menu_Sblocco_Sicurezza_Off.Text = "Togli Impostazioni di Sicurezza"
        '
        'Menu_Sblocco_Sicurezza_On
        '
        Me.Menu_Sblocco_Sicurezza_On.Index = 9
        Me.Menu_Sblocco_Sicurezza_On.Text = "Ripristina Impostazioni di Sicurezza"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 10
        Me.MenuItem5.Text = "-"
        '
        'Menu_Sblocco_Tempo_Esteso
        '
        Me.Menu_Sblocco_Tempo_Esteso.Index = 11
        Me.Menu_Sblocco_Tempo_Esteso.Text = "Prolunga Navigazione"
        '
        'Btn_Manutenzione
        '
        Me.Btn_Manutenzione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Manutenzione.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Manutenzione.ContextMenu = Me.CMenu_Manutenzione
        Me.Btn_Manutenzione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Manutenzione.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Manutenzione.ForeColor = System.Drawing.Color.Black
        Me.Btn_Manutenzione.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Manutenzione.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Manutenzione.Image = CType(resources.GetObject("Btn_Manutenzione.Image"), System.Drawing.Image)
        Me.Btn_Manutenzione.Image_Disable = CType(resources.GetObject("Btn_Manutenzione.Image_Disable"), System.Drawing.Image)
        Me.Btn_Manutenzione.Location = New System.Drawing.Point(215, 43)
        Me.Btn_Manutenzione.Name = "Btn_Manutenzione"
        Me.Btn_Manutenzione.Size = New System.Drawing.Size(25, 19)
        Me.Btn_Manutenzione.TabIndex = 103
        Me.Btn_Manutenzione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Btn_Manutenzione, "Manutenzione")
        '
        'CMenu_Manutenzione
        '
        Me.CMenu_Manutenzione.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Manutenzione_Manutenzione, Me.Menu_Manutenzione_Messaggio, Me.MenuItem2, Me.Menu_Manutenzione_Processi, Me.MenuItem1, Me.Menu_Manutenzione_Aggiorna, Me.Menu_Manutenzione_Elimina})
        '
        'Menu_Manutenzione_Manutenzione
        '
        Me.Menu_Manutenzione_Manutenzione.Index = 0
        Me.Menu_Manutenzione_Manutenzione.Text = "Metti in Manutenzione"
        '
        'Menu_Manutenzione_Messaggio
        '
        Me.Menu_Manutenzione_Messaggio.Index = 1
        Me.Menu_Manutenzione_Messaggio.Text = "Invia Messaggio..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "-"
        '
        'Menu_Manutenzione_Processi
        '
        Me.Menu_Manutenzione_Processi.Index = 3
        Me.Menu_Manutenzione_Processi.Text = "Processi in Esecuzione"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 4
        Me.MenuItem1.Text = "-"
        '
        'Menu_Manutenzione_Aggiorna
        '
        Me.Menu_Manutenzione_Aggiorna.Index = 5
        Me.Menu_Manutenzione_Aggiorna.Text = "Aggiorna Postazione"
        '
        'Menu_Manutenzione_Elimina
        '
        Me.Menu_Manutenzione_Elimina.Index = 6
        Me.Menu_Manutenzione_Elimina.Text = "Elimina Postazione"
        '
        'L_Info
        '
        Me.L_Info.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_Info.BackColor = System.Drawing.Color.Transparent
        Me.L_Info.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Info.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.L_Info.Location = New System.Drawing.Point(0, 110)
        Me.L_Info.Name = "L_Info"
        Me.L_Info.Size = New System.Drawing.Size(245, 15)
        Me.L_Info.TabIndex = 37
        Me.L_Info.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.L_Info, "nome e indirizzo ip della postazione")
        '
        'L_Nome
        '
        Me.L_Nome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_Nome.BackColor = System.Drawing.Color.Transparent
        Me.L_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Nome.ForeColor = System.Drawing.Color.White
        Me.L_Nome.Location = New System.Drawing.Point(5, 0)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(115, 20)
        Me.L_Nome.TabIndex = 110
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.L_Nome, "nome e indirizzo ip della postazione")
        '
        'ImgList_Login
        '
        Me.ImgList_Login.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImgList_Login.ImageSize = New System.Drawing.Size(20, 19)
        Me.ImgList_Login.ImageStream = CType(resources.GetObject("ImgList_Login.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList_Login.TransparentColor = System.Drawing.Color.Transparent
        '
        'Pan
        '
        Me.Pan.BorderColor = System.Drawing.Color.DimGray
        Me.Pan.BorderSize = 1
        Me.Pan.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan.Controls.Add(Me.L_Next)
        Me.Pan.Controls.Add(Me.L_Nome)
        Me.Pan.Controls.Add(Me.Pic_Sblocco)
        Me.Pan.Controls.Add(Me.Pic_Prepagate)
        Me.Pan.Controls.Add(Me.Pic_SmartCard)
        Me.Pan.Controls.Add(Me.Pic_Uid)
        Me.Pan.Controls.Add(Me.Btn_Chiudi)
        Me.Pan.Controls.Add(Me.Btn_Cassa)
        Me.Pan.Controls.Add(Me.L_Titolo_Inizio)
        Me.Pan.Controls.Add(Me.L_Titolo_Saldo)
        Me.Pan.Controls.Add(Me.L_Titolo_Introito)
        Me.Pan.Controls.Add(Me.L_Titolo_Durata)
        Me.Pan.Controls.Add(Me.L_Titolo_Fine)
        Me.Pan.Controls.Add(Me.L_Durata)
        Me.Pan.Controls.Add(Me.L_Introito)
        Me.Pan.Controls.Add(Me.L_Extra)
        Me.Pan.Controls.Add(Me.L_Saldo)
        Me.Pan.Controls.Add(Me.L_Fine)
        Me.Pan.Controls.Add(Me.L_Inizio)
        Me.Pan.Controls.Add(Me.L_Titolo_Extra)
        Me.Pan.Controls.Add(Me.Btn_Manutenzione)
        Me.Pan.Controls.Add(Me.Btn_Sblocca)
        Me.Pan.Controls.Add(Me.L_Info)
        Me.Pan.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Location = New System.Drawing.Point(0, 0)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(245, 125)
        Me.Pan.TabIndex = 11
        Me.Pan.Titolo = "Postazione Libera"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "17"
        Me.Pan.Titolo_Shadow = True
        Me.Pan.Titolo_TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'L_Next
        '
        Me.L_Next.BackColor = System.Drawing.Color.White
        Me.L_Next.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Next.Location = New System.Drawing.Point(155, 35)
        Me.L_Next.Name = "L_Next"
        Me.L_Next.Size = New System.Drawing.Size(50, 14)
        Me.L_Next.TabIndex = 111
        Me.L_Next.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pic_Sblocco
        '
        Me.Pic_Sblocco.BackColor = System.Drawing.Color.White
        Me.Pic_Sblocco.Image = CType(resources.GetObject("Pic_Sblocco.Image"), System.Drawing.Image)
        Me.Pic_Sblocco.Location = New System.Drawing.Point(5, 87)
        Me.Pic_Sblocco.Name = "Pic_Sblocco"
        Me.Pic_Sblocco.Size = New System.Drawing.Size(20, 19)
        Me.Pic_Sblocco.TabIndex = 36
        Me.Pic_Sblocco.TabStop = False
        '
        'L_Titolo_Introito
        '
        Me.L_Titolo_Introito.BackColor = System.Drawing.Color.Transparent
        Me.L_Titolo_Introito.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo_Introito.ForeColor = System.Drawing.Color.Black
        Me.L_Titolo_Introito.Location = New System.Drawing.Point(35, 65)
        Me.L_Titolo_Introito.Name = "L_Titolo_Introito"
        Me.L_Titolo_Introito.Size = New System.Drawing.Size(57, 15)
        Me.L_Titolo_Introito.TabIndex = 52
        Me.L_Titolo_Introito.Text = "Speso:"
        Me.L_Titolo_Introito.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Titolo_Durata
        '
        Me.L_Titolo_Durata.BackColor = System.Drawing.Color.Transparent
        Me.L_Titolo_Durata.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo_Durata.ForeColor = System.Drawing.Color.Black
        Me.L_Titolo_Durata.Location = New System.Drawing.Point(35, 35)
        Me.L_Titolo_Durata.Name = "L_Titolo_Durata"
        Me.L_Titolo_Durata.Size = New System.Drawing.Size(57, 15)
        Me.L_Titolo_Durata.TabIndex = 50
        Me.L_Titolo_Durata.Text = "Durata:"
        Me.L_Titolo_Durata.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Durata
        '
        Me.L_Durata.BackColor = System.Drawing.Color.White
        Me.L_Durata.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Durata.Location = New System.Drawing.Point(95, 35)
        Me.L_Durata.Name = "L_Durata"
        Me.L_Durata.Size = New System.Drawing.Size(58, 14)
        Me.L_Durata.TabIndex = 51
        Me.L_Durata.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Introito
        '
        Me.L_Introito.BackColor = System.Drawing.Color.White
        Me.L_Introito.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Introito.Location = New System.Drawing.Point(95, 65)
        Me.L_Introito.Name = "L_Introito"
        Me.L_Introito.Size = New System.Drawing.Size(110, 14)
        Me.L_Introito.TabIndex = 53
        Me.L_Introito.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Programmi|*.exe"
        '
        'Menu_Avvia
        '
        Me.Menu_Avvia.Index = 3
        Me.Menu_Avvia.Text = "Avvia Computer Postazione"
        '
        'uc_postazione_sch
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Pan)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "uc_postazione_sch"
        Me.Size = New System.Drawing.Size(245, 125)
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
