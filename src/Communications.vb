''' <summary>
''' The link to the MIC (the members of CommunicationsInterface in IPCameraInterface.vb). Transmit
''' sends on the link that Camset.CommsConnection names: 1 the serial port, 2 the USB adapter, 3 the
''' IP encoder. Bytes sent and received are shown in the data monitor while its LogCommsCheck is
''' ticked.
''' </summary>
Module Communications

    ' Transparent serial data for the IP encoder's port; one write request carries the whole
    ' frame. As in IP.vb, a write opcode ends in &H31 (its read in &H30); &H0C is the octet-array
    ' payload type, sent as RcpBytes.
    Private Const IPTransparentData As Integer = &HFF0C31

    ' Direction and time of the last byte put in the data monitor, and whether that byte was the
    ' line break after character.
    Private LastDirection As String
    Private LastDataTime As Date
    Private BreakPending As Boolean

    Public Sub Transmit(ByVal Data As String)
        Dim Buffer(Len(Data) - 1) As Byte
        Dim Count As Integer
        Dim Written As Integer
        Dim Sent As String

        ' Each character is one byte. The protocols build frames with Chr, so Asc gives back the
        ' byte, 80 to FF included.
        For Count = 0 To Len(Data) - 1
            Buffer(Count) = Asc(Data.Chars(Count))
        Next

        Select Case Camset.CommsConnection
            Case 1
                Camset.SerialPort.Write(Buffer, 0, Buffer.Length)
            Case 2
                D2XX_Unit_NET.FT_Status = D2XX_Unit_NET.FT_Write_Bytes(D2XX_Unit_NET.FT_Handle, Buffer, Buffer.Length, Written)
            Case 3
                IP.RCPDevice.sendRequest(2000, IPTransparentData, New Vcs.RcpPlus.RcpBytes(Buffer), AddressOf Camset.IPTxCallBack, 0)
            Case Else
                ' No link is open, so nothing is sent or shown.
                Exit Sub
        End Select

        ' The status line shows the frame as the protocols show a reply: "Transmit :: 0A,30,...,".
        Sent = "Transmit :: "
        For Count = 0 To Buffer.Length - 1
            Sent = Sent & CharToHex(Buffer(Count)) & ","
            LogData("Tx", CharToHex(Buffer(Count)))
        Next
        Camset.TransmitStatusLabel.Text = Sent
    End Sub

    ''' <summary>
    ''' The protocols pass every byte they receive, as two hex digits, before framing it. They show
    ''' complete replies on Camset.ReceiveStatusLabel themselves.
    ''' </summary>
    Public Sub Receive(ByVal Data As String)
        LogData("Rx", Data)
    End Sub

    Public Sub ClearComms()
        DataMonitor.CommsText.Clear()
        Camset.TransmitStatusLabel.Text = "Transmit :: "
        Camset.ReceiveStatusLabel.Text = "Receive :: "
    End Sub

    ''' <summary>
    ''' Adds one byte (two hex digits) to the data monitor, as hex or, with DisplayASCIICheck, as
    ''' its character (control codes stay hex, in angle brackets). A line begins with the time
    ''' (TimeStampCheck) and "Tx :: " or "Rx :: "; a new one starts when the direction changes,
    ''' after 50 ms without data (CommsTimeCheck), before the byte given in hex in
    ''' LineBreakBeforeCharacterText and after the one in LineBreakAfterCharacterText.
    ''' </summary>
    Private Sub LogData(ByVal Direction As String, ByVal HexByte As String)
        Dim Value As Integer
        Dim NewLine As Boolean
        Dim Entry As String

        If Not DataMonitor.LogCommsCheck.Checked Then Exit Sub

        Value = Val("&H" & HexByte)
        Entry = ""

        With DataMonitor
            NewLine = (.CommsText.TextLength = 0) Or (Direction <> LastDirection) Or BreakPending
            If .CommsTimeCheck.Checked And Now.Subtract(LastDataTime).TotalMilliseconds >= 50 Then NewLine = True
            If Len(.LineBreakBeforeCharacterText.Text) > 0 And Value = Val("&H" & .LineBreakBeforeCharacterText.Text) Then NewLine = True
            BreakPending = Len(.LineBreakAfterCharacterText.Text) > 0 And Value = Val("&H" & .LineBreakAfterCharacterText.Text)

            If NewLine Then
                If .CommsText.TextLength > 0 Then Entry = vbLf
                If .TimeStampCheck.Checked Then Entry = Entry & Format(Now, "HH:mm:ss.fff") & " "
                Entry = Entry & Direction & " :: "
            End If

            If Not .DisplayASCIICheck.Checked Then
                Entry = Entry & HexByte & " "
            ElseIf Value >= 32 And Value <> 127 Then
                Entry = Entry & Chr(Value)
            Else
                Entry = Entry & "<" & HexByte & ">"
            End If

            .CommsText.AppendText(Entry)
        End With

        LastDirection = Direction
        LastDataTime = Now
    End Sub

End Module
