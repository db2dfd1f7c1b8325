<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_postazione_list
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents L_Postazione_Ver As System.Windows.Forms.Label

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Friend WithEvents L_Postazione_Nome As System.Windows.Forms.Label
    Friend WithEvents L_NomeUtente As System.Windows.Forms.Label
    Friend WithEvents L_Extra As System.Windows.Forms.Label
    Friend WithEvents L_Fine As System.Windows.Forms.Label
    Friend WithEvents L_Inizio As System.Windows.Forms.Label
    Friend WithEvents L_PosStato As System.Windows.Forms.Label
    Friend WithEvents L_End As System.Windows.Forms.Label
    Friend WithEvents L_Icona As System.Windows.Forms.Label
    Friend WithEvents L_Durata As System.Windows.Forms.Label
    Friend WithEvents L_Introito As System.Windows.Forms.Label
    Friend WithEvents L_Saldo As System.Windows.Forms.Label
    Friend WithEvents L_Postazione_Ip As System.Windows.Forms.Label
    Friend WithEvents L_Postazione_Os As System.Windows.Forms.Label
    Friend WithEvents CMenu_Postazione As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_Manutenzione As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Blocca As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Sblocca As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Arresta As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Elimina As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Cassa As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Chiudi As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Reboot As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Sblocca1 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Sblocca2 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Aggiorna As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Messaggio As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Processi As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Scheda_Cliente As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Scheda_Ricarica As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Scheda_Cliente_Esteso As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Avvia As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.L_Postazione_Ver = New System.Windows.Forms.Label
        Me.CMenu_Postazione = New System.Windows.Forms.ContextMenu
        Me.Menu_Blocca = New System.Windows.Forms.MenuItem
        Me.Menu_Sblocca = New System.Windows.Forms.MenuItem
        Me.Menu_Sblocca1 = New System.Windows.Forms.MenuItem
        Me.Menu_Sblocca2 = New System.Windows.Forms.MenuItem
        Me.Menu_Scheda_Cliente = New System.Windows.Forms.MenuItem
        Me.Menu_Scheda_Ricarica = New System.Windows.Forms.MenuItem
        Me.Menu_Scheda_Cliente_Esteso = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.Menu_Manutenzione = New System.Windows.Forms.MenuItem
        Me.Menu_Messaggio = New System.Windows.Forms.MenuItem
        Me.Menu_Processi = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Menu_Chiudi = New System.Windows.Forms.MenuItem
        Me.Menu_Reboot = New System.Windows.Forms.MenuItem
        Me.Menu_Arresta = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.Menu_Cassa = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.Menu_Aggiorna = New System.Windows.Forms.MenuItem
        Me.Menu_Elimina = New System.Windows.Forms.MenuItem
        Me.L_Postazione_Nome = New System.Windows.Forms.Label
        Me.L_NomeUtente = New System.Windows.Forms.Label
        Me.L_Extra = New System.Windows.Forms.Label
        Me.L_Saldo = New System.Windows.Forms.Label
        Me.L_Fine = New System.Windows.Forms.Label
        Me.L_Inizio = New System.Windows.Forms.Label
        Me.L_PosStato = New System.Windows.Forms.Label
        Me.L_End = New System.Windows.Forms.Label
        Me.L_Icona = New System.Windows.Forms.Label
        Me.L_Durata = New System.Windows.Forms.Label
        Me.L_Introito = New System.Windows.Forms.Label
        Me.L_Postazione_Ip = New System.Windows.Forms.Label
        Me.L_Postazione_Os = New System.Windows.Forms.Label
        Me.Menu_Avvia = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'L_Postazione_Ver
        '
        Me.L_Postazione_Ver.BackColor = System.Drawing.Color.White
        Me.L_Postazione_Ver.ContextMenu = Me.CMenu_Postazione
        Me.L_Postazione_Ver.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Postazione_Ver.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_Postazione_Ver.Location = New System.Drawing.Point(470, 5)
        Me.L_Postazione_Ver.Name = "L_Postazione_Ver"
        Me.L_Postazione_Ver.Size = New System.Drawing.Size(80, 15)
        Me.L_Postazione_Ver.TabIndex = 43
        Me.L_Postazione_Ver.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CMenu_Postazione
        '
        Me.CMenu_Postazione.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Blocca, Me.Menu_Sblocca, Me.Menu_Scheda_Cliente, Me.Menu_Scheda_Ricarica, Me.Menu_Scheda_Cliente_Esteso, Me.MenuItem3, Me.Menu_Manutenzione, Me.Menu_Messaggio, Me.Menu_Processi, Me.MenuItem2, Me.Menu_Chiudi, Me.Menu_Reboot, Me.Menu_Arresta, Me.Menu_Avvia, Me.MenuItem4, Me.Menu_Cassa, Me.MenuItem5, Me.Menu_Aggiorna, Me.Menu_Elimina})
        '
        'Menu_Blocca
        '
        Me.Menu_Blocca.Index = 0
        Me.Menu_Blocca.Text = "Blocca Navigazione"
        '
        'Menu_Sblocca
        '
        Me.Menu_Sblocca.Index = 1
        Me.Menu_Sblocca.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Sblocca1, Me.Menu_Sblocca2})
        Me.Menu_Sblocca.Text = "Sblocca Postazione"
        '
        'Menu_Sblocca1
        '
        Me.Menu_Sblocca1.Index = 0
        Me.Menu_Sblocca1.Text = "Cliente in Archivio"
        '
        'Menu_Sblocca2
        '
        Me.Menu_Sblocca2.Index = 1
        Me.Menu_Sblocca2.Text = "Amministratore"
        '
        'Menu_Scheda_Cliente
        '
        Me.Menu_Scheda_Cliente.Index = 2
        Me.Menu_Scheda_Cliente.Text = "Scheda Cliente"
        '
        'Menu_Scheda_Ricarica
        '
        Me.Menu_Scheda_Ricarica.Index = 3
        Me.Menu_Scheda_Ricarica.Text = "Ricarica Credito Cliente"
        '
        'Menu_Scheda_Cliente_Esteso
        '
        Me.Menu_Scheda_Cliente_Esteso.Index = 4
        Me.Menu_Scheda_Cliente_Esteso.Text = "Prolunga Navigazione"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 5
        Me.MenuItem3.Text = "-"
        '
        'Menu_Manutenzione
        '
        Me.Menu_Manutenzione.Index = 6
        Me.Menu_Manutenzione.Text = "Manutenzione"
        '
        'Menu_Messaggio
        '
        Me.Menu_Messaggio.Index = 7
        Me.Menu_Messaggio.Text = "Invia Messaggio..."
        '
        'Menu_Processi
        '
        Me.Menu_Processi.Index = 8
        Me.Menu_Processi.Text = "Processi in Esecuzione"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 9
        Me.MenuItem2.Text = "-"
        '
        'Menu_Chiudi
        '
        Me.Menu_Chiudi.Index = 10
        Me.Menu_Chiudi.Text = "Chiudi Client"
        '
        'Menu_Reboot
        '
        Me.Menu_Reboot.Index = 11
        Me.Menu_Reboot.Text = "Riavvia Computer Postazione"
        '
        'Menu_Arresta
        '
        Me.Menu_Arresta.Index = 12
        Me.Menu_Arresta.Text = "Spegni Computer Postazione"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 14
        Me.MenuItem4.Text = "-"
        '
        'Menu_Cassa
        '
        Me.Menu_Cassa.Index = 15
        Me.Menu_Cassa.Text = "Registro Cassa "
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 16
        Me.MenuItem5.Text = "-"
        '
        'Menu_Aggiorna
        '
        Me.Menu_Aggiorna.Index = 17
        Me.Menu_Aggiorna.Text = "Aggiorna Postazione"
        '
        'Menu_Elimina
        '
        Me.Menu_Elimina.Index = 18
        Me.Menu_Elimina.Text = "Elimina Postazione"
        '
        'L_Postazione_Nome
        '
        Me.L_Postazione_Nome.BackColor = System.Drawing.Color.White
        Me.L_Postazione_Nome.ContextMenu = Me.CMenu_Postazione
        Me.L_Postazione_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Postazione_Nome.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_Postazione_Nome.Location = New System.Drawing.Point(160, 5)
        Me.L_Postazione_Nome.Name = "L_Postazione_Nome"
        Me.L_Postazione_Nome.Size = New System.Drawing.Size(105, 15)
        Me.L_Postazione_Nome.TabIndex = 36
        Me.L_Postazione_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_NomeUtente
        '
        Me.L_NomeUtente.BackColor = System.Drawing.Color.White
        Me.L_NomeUtente.ContextMenu = Me.CMenu_Postazione
        Me.L_NomeUtente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_NomeUtente.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_NomeUtente.Location = New System.Drawing.Point(380, 5)
        Me.L_NomeUtente.Name = "L_NomeUtente"
        Me.L_NomeUtente.Size = New System.Drawing.Size(85, 15)
        Me.L_NomeUtente.TabIndex = 38
        Me.L_NomeUtente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Extra
        '
        Me.L_Extra.BackColor = System.Drawing.Color.White
        Me.L_Extra.ContextMenu = Me.CMenu_Postazione
        Me.L_Extra.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Extra.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_Extra.Location = New System.Drawing.Point(330, 25)
        Me.L_Extra.Name = "L_Extra"
        Me.L_Extra.Size = New System.Drawing.Size(59, 16)
        Me.L_Extra.TabIndex = 42
        Me.L_Extra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_Saldo
        '
        Me.L_Saldo.BackColor = System.Drawing.Color.White
        Me.L_Saldo.ContextMenu = Me.CMenu_Postazione
        Me.L_Saldo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Saldo.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_Saldo.Location = New System.Drawing.Point(265, 25)
        Me.L_Saldo.Name = "L_Saldo"
        Me.L_Saldo.Size = New System.Drawing.Size(59, 16)
        Me.L_Saldo.TabIndex = 41
        Me.L_Saldo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_Fine
        '
        Me.L_Fine.BackColor = System.Drawing.Color.White
        Me.L_Fine.ContextMenu = Me.CMenu_Postazione
        Me.L_Fine.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Fine.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_Fine.Location = New System.Drawing.Point(135, 25)
        Me.L_Fine.Name = "L_Fine"
        Me.L_Fine.Size = New System.Drawing.Size(59, 16)
        Me.L_Fine.TabIndex = 40
        Me.L_Fine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_Inizio
        '
        Me.L_Inizio.BackColor = System.Drawing.Color.White
        Me.L_Inizio.ContextMenu = Me.CMenu_Postazione
        Me.L_Inizio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Inizio.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_Inizio.Location = New System.Drawing.Point(5, 25)
        Me.L_Inizio.Name = "L_Inizio"
        Me.L_Inizio.Size = New System.Drawing.Size(59, 16)
        Me.L_Inizio.TabIndex = 39
        Me.L_Inizio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_PosStato
        '
        Me.L_PosStato.BackColor = System.Drawing.Color.White
        Me.L_PosStato.ContextMenu = Me.CMenu_Postazione
        Me.L_PosStato.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_PosStato.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_PosStato.Location = New System.Drawing.Point(85, 5)
        Me.L_PosStato.Name = "L_PosStato"
        Me.L_PosStato.Size = New System.Drawing.Size(70, 16)
        Me.L_PosStato.TabIndex = 44
        Me.L_PosStato.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_End
        '
        Me.L_End.BackColor = System.Drawing.Color.White
        Me.L_End.ContextMenu = Me.CMenu_Postazione
        Me.L_End.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_End.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_End.Location = New System.Drawing.Point(395, 25)
        Me.L_End.Name = "L_End"
        Me.L_End.Size = New System.Drawing.Size(59, 16)
        Me.L_End.TabIndex = 45
        Me.L_End.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_Icona
        '
        Me.L_Icona.BackColor = System.Drawing.Color.White
        Me.L_Icona.ContextMenu = Me.CMenu_Postazione
        Me.L_Icona.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Icona.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_Icona.Location = New System.Drawing.Point(5, 5)
        Me.L_Icona.Name = "L_Icona"
        Me.L_Icona.Size = New System.Drawing.Size(70, 16)
        Me.L_Icona.TabIndex = 46
        Me.L_Icona.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Durata
        '
        Me.L_Durata.BackColor = System.Drawing.Color.White
        Me.L_Durata.ContextMenu = Me.CMenu_Postazione
        Me.L_Durata.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Durata.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_Durata.Location = New System.Drawing.Point(70, 25)
        Me.L_Durata.Name = "L_Durata"
        Me.L_Durata.Size = New System.Drawing.Size(59, 16)
        Me.L_Durata.TabIndex = 47
        Me.L_Durata.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_Introito
        '
        Me.L_Introito.BackColor = System.Drawing.Color.White
        Me.L_Introito.ContextMenu = Me.CMenu_Postazione
        Me.L_Introito.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Introito.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_Introito.Location = New System.Drawing.Point(200, 25)
        Me.L_Introito.Name = "L_Introito"
        Me.L_Introito.Size = New System.Drawing.Size(59, 16)
        Me.L_Introito.TabIndex = 48
        Me.L_Introito.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_Postazione_Ip
        '
        Me.L_Postazione_Ip.BackColor = System.Drawing.Color.White
        Me.L_Postazione_Ip.ContextMenu = Me.CMenu_Postazione
        Me.L_Postazione_Ip.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Postazione_Ip.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_Postazione_Ip.Location = New System.Drawing.Point(270, 5)
        Me.L_Postazione_Ip.Name = "L_Postazione_Ip"
        Me.L_Postazione_Ip.Size = New System.Drawing.Size(105, 15)
        Me.L_Postazione_Ip.TabIndex = 49
        Me.L_Postazione_Ip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Postazione_Os
        '
        Me.L_Postazione_Os.BackColor = System.Drawing.Color.White
        Me.L_Postazione_Os.ContextMenu = Me.CMenu_Postazione
        Me.L_Postazione_Os.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Postazione_Os.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.L_Postazione_Os.Location = New System.Drawing.Point(555, 5)
        Me.L_Postazione_Os.Name = "L_Postazione_Os"
        Me.L_Postazione_Os.Size = New System.Drawing.Size(80, 15)
        Me.L_Postazione_Os.TabIndex = 50
        Me.L_Postazione_Os.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Menu_Avvia
        '
        Me.Menu_Avvia.Index = 13
        Me.Menu_Avvia.Text = "Avvia Computer Postazione"
        '
        'uc_postazione_list
        '
        Me.ContextMenu = Me.CMenu_Postazione
        Me.Controls.Add(Me.L_Postazione_Os)
        Me.Controls.Add(Me.L_Postazione_Ip)
        Me.Controls.Add(Me.L_Introito)
        Me.Controls.Add(Me.L_Durata)
        Me.Controls.Add(Me.L_Icona)
        Me.Controls.Add(Me.L_End)
        Me.Controls.Add(Me.L_PosStato)
        Me.Controls.Add(Me.L_Postazione_Ver)
        Me.Controls.Add(Me.L_Postazione_Nome)
        Me.Controls.Add(Me.L_NomeUtente)
        Me.Controls.Add(Me.L_Extra)
        Me.Controls.Add(Me.L_Saldo)
        Me.Controls.Add(Me.L_Fine)
        Me.Controls.Add(Me.L_Inizio)
        Me.Name = "uc_postazione_list"
        Me.Size = New System.Drawing.Size(640, 70)
        Me.ResumeLayout(False)

    End Sub

End Class
