Partial Public Class Fr_Rec_Clienti
    Inherits System.Windows.Forms.Form

    Friend WithEvents Btn_SmartCardModifica As VelriTec.FxButton
    Friend WithEvents Btn_SmartCardDismetti As VelriTec.FxButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents T_Note As System.Windows.Forms.TextBox
    Friend WithEvents CMenu_Privacy As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_Privacy_Ita As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Privacy_Ing As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Privacy_Ger As System.Windows.Forms.MenuItem

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_SmartCard As System.Windows.Forms.MenuItem
    Friend WithEvents Print_SmartCard As System.Drawing.Printing.PrintDocument
    Friend WithEvents Btn_Crs As VelriTec.FxButton
    Friend WithEvents t_id_nas As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Genera_pwd As VelriTec.FxButton
    Friend WithEvents T_Note_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Co_Gruppo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Co_Filtri As System.Windows.Forms.ComboBox
    Friend WithEvents B_Tempo_Esteso As VelriTec.FxButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents L_Crs As System.Windows.Forms.Label

End Class
