''' <summary>What NetClient and TCPClientEX share: the socket buffer size and the culture the
''' connection threads run in (taken from the thread that connects).</summary>
Friend Module NetGlobals
    Public Const READ_BUFFER_SIZE As Integer = 8192
    Public Culture As Globalization.CultureInfo
End Module
