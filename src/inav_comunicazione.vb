''' <summary>
''' Names for the commands the station menus send to a workstation; each value is the sw_con
''' code that the card view (uc_postazione_sch) sends for the same action.
''' </summary>
Public Class inav_comunicazione
    Public Enum IcpCommType
        icpBlocca = sw_con.tcp_LOGIN_BLOCCA
        icpManut_On = sw_con.tcp_MANUTENZIONE_ON
        icpManut_Off = sw_con.tcp_MANUTENZIONE_OFF
        icpProcessLstReq = sw_con.tcp_PROCESSI
        icpClose = sw_con.tcp_SW_CHIUDI
        icpUpdate = sw_con.tcp_SW_AGGIORNA
        icpReboot = sw_con.tcp_PC_REBOOT
        icpShutdown = sw_con.tcp_PC_SHUTDOWN
    End Enum
End Class
