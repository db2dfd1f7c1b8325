''' <summary>Declared for a local of Fr_Rec_prepagate_assegnate that the search never fills.</summary>
Public Class DatiIniAcc
End Class
