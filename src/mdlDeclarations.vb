Module mdlDeclarations

    ''' <summary>
    ''' Flow control of a scanner port, named as the items of the settings screen's flow-control
    ''' combo. The low two bits are the SerialPort handshake; RTS and DTR are flags above them.
    ''' </summary>
    Public Enum Handshake
        None = 0
        XOnXOff = 1
        RTS = 4
        XOnXOff_RTS = XOnXOff Or RTS
        DTR = 8
        XOnXOff_DTR = XOnXOff Or DTR
        RTS_DTR = RTS Or DTR
        XOnXOff_RTS_DTR = XOnXOff Or RTS Or DTR
    End Enum

    Friend gConnectionStringSyrovanCMS As String = g_AppSettings.ConnectionString
    Friend gConnectionStringValtatiaOrderPicking As String = g_AppSettings.ConnectionStringOrderPicking

    ' The picking slip being reviewed: its order numbers, prisoner and block.
    Friend gOrderNos1 As New Specialized.StringCollection
    Friend gOrderPrisonerName1 As String
    Friend gOrderBlockName1 As String
    Friend gOrderNos1IgnoredRefundedItem As String
    Friend gPickedOrderIDs1 As Specialized.StringCollection
    Friend gPickedOrderIDs2 As Specialized.StringCollection

End Module
