Module Module1
    ' The link to Logger32: the registered message, the windows on both sides and the state of
    ' the handshake.
    Public L32Msg As Integer
    Public L32hWnd As Integer
    Public GhW As Integer
    Public Logger32TextBoxhWnd As Integer
    Public Connected As Boolean
    Public rejectRetry As Integer
    Public isLogger32There As Integer
    Public tBuffer As String
    Public RadioInUse As String

    ' HamCall account, lookup state and the call handed over by Logger32.
    Public userName As String
    Public passWord As String
    Public found As Boolean
    Public logbookUpdate As Boolean
    Public posCall As Integer
    Public posCallUpdate As Integer
    Public lenCall As Integer
    Public strCall As String = ""

    ' The fields of the callbook reply.
    Public strFirstname, strFullname, strName, strAddr1, strQTH, strCity, strState, strZIP As String
    Public strCounty, strCountry, strGrid, strIOTA, strQSLMgr, strOtherCall As String

    ' The ADIF tags of the fields to transfer, and what is sent.
    Public adifName, adifQTH, adifState, adifCNTY, adifGrid, adifIOTA As String
    Public sendADIF As String

    ' The parser's delimiter code and positions.
    Public ascii As Integer
    Public posfrom As Integer
    Public posTo As Integer

    ''' <summary>
    ''' Starts looking for Logger32: Timer_Tick runs every isLogger32There ms until it finds the window.
    ''' </summary>
    Sub connectToLogger32()
        frmMain.Timer.Interval = isLogger32There
        frmMain.Timer.Enabled = True
    End Sub
End Module
