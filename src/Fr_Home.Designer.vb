Partial Class Fr_Home
    Inherits System.Windows.Forms.Form

    Friend WithEvents Menu_Help_AggiornaLicenza As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Print As System.Windows.Forms.MenuItem
    Friend WithEvents Li_Printer As System.Windows.Forms.ListView
    Friend WithEvents Col_DataOra As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Printer As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Postazione As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Cliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Importo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Pagine As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Info As System.Windows.Forms.ColumnHeader
    Friend WithEvents Btn_Menu_Registro As FxButton
    Friend WithEvents Btn_Menu_Cassa As FxButton
    Friend WithEvents Btn_New_Servizio As FxButton
    Friend WithEvents Btn_New_Prepagata As FxButton
    Friend WithEvents Btn_New_Cliente As FxButton
    Friend WithEvents Btn_Kiosk As FxButton
    Friend WithEvents Btn_Back As FxButton
    Friend WithEvents Btn_Stat As FxButton
    Friend WithEvents Btn_Opzioni As FxButton
    Friend WithEvents Btn_Clienti As FxButton
    Friend WithEvents Btn_Next As FxButton
    Friend WithEvents Btn_Schede As FxButton
    Friend WithEvents Btn_Lista As FxButton
    Friend WithEvents Menu_File_Arc_Prepagate As System.Windows.Forms.MenuItem
    Friend WithEvents Btn_Printer As FxButton
    Friend WithEvents Pan_Printer_2 As System.Windows.Forms.Panel
    Friend WithEvents Pan_Printer As System.Windows.Forms.Panel
    Friend WithEvents Split_Printer As System.Windows.Forms.Splitter
    Friend WithEvents Menu_File_Arc_Disassocia_lPrepagate As System.Windows.Forms.MenuItem
    Friend WithEvents menu_gest_wifi As System.Windows.Forms.MenuItem
    Friend WithEvents menu_nas_wifi As System.Windows.Forms.MenuItem
    Public WithEvents menu_prepagata_wifi As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_strumenti_walletgardern As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_Scommesse As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_MsgAutp As System.Windows.Forms.MenuItem
    Friend WithEvents Timer_msg As System.Windows.Forms.Timer
    Friend WithEvents SockLib As AxbsSocketLibrary.AxBSSockLibX
    Friend WithEvents Print_Pagina_Report As System.Drawing.Printing.PrintDocument
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_ImpoPostazioni As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Wifi_Postazioni As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_File_New_Gruppi As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Arc_Gruppi As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Arc_Messaggi As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Arc_Stampe As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_FlashStart As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem

End Class
