''' <summary>
''' Firmware upload and security code setting through the MIC's boot loader, driven from the
''' MICProgrammer page. Each request is one ASCII line ending in CR, sent through
''' Communications.Transmit; each answer (READY, OK, ER) is one line that comes back byte by byte
''' through ReceiveData while Camset.IncomingDataFor is Camset.ProgrammerReceive.
''' </summary>
Module Programmer

    ' Code sent for the "Do not use unique Security Code" option
    Private Const FixedSecurityCode As String = "000000000000"
    ' The boot loader talks at 9600 baud, and at this rate for a high speed upload
    Private Const LoaderBaud As Integer = 9600
    Private Const HighSpeedBaud As Integer = 57600

    Private ReceivedLine As String = ""
    Private Answer As String = ""
    Private AnswerSaved As Boolean

    ' Port settings from before the boot loader took the link, put back by LeaveLoader
    Private OldBaud As Integer
    Private OldParity As System.IO.Ports.Parity
    Private OldDataBits As Integer
    Private OldStopBits As Integer

    ''' <summary>
    ''' Stores the code typed in the Security Code box in the MIC.
    ''' </summary>
    Public Sub SetSecurityCode()
        Dim Code As String = MICProgrammer.GetSecurityCode()

        If Len(Code) <> 12 Then
            Status("Invalid security code", Color.Red)
            Exit Sub
        End If

        If EnterLoader() Then
            If SendCommand("SETCODE" & Code, 2000) = "OK" Then
                Status("Security code set in MIC", Color.DarkGreen)
            Else
                Status("MIC did not accept the security code", Color.Red)
            End If
            SendCommand("RUN", 2000)
        End If
        LeaveLoader()
    End Sub

    ''' <summary>
    ''' Sends the S-records of the chosen MOT file to the MIC's boot loader, one line at a time,
    ''' each acknowledged before the next. UseFixedCode sends the fixed security code instead of
    ''' the one typed on the page.
    ''' </summary>
    Public Sub UploadMOTFile(ByVal UseFixedCode As Boolean)
        Dim Filename As String = MOTFilename()
        Dim Records As New ArrayList
        Dim Code As String
        Dim Index As Integer
        Dim Tries As Integer
        Dim Reply As String

        If Filename = "" OrElse Not System.IO.File.Exists(Filename) Then
            Status("MOT file could not be located", Color.Red)
            Exit Sub
        End If
        For Each Line As String In System.IO.File.ReadAllLines(Filename)
            If Line.Trim.StartsWith("S") Then Records.Add(Line.Trim)
        Next
        If Records.Count = 0 Then
            Status("No S-records in " & Filename, Color.Red)
            Exit Sub
        End If
        Status("Uploading " & Filename & " (" & Format(Records.Count) & " records)", Color.Black)

        If UseFixedCode Then Code = FixedSecurityCode Else Code = MICProgrammer.GetSecurityCode()

        If Not EnterLoader() Then
            LeaveLoader()
            Exit Sub
        End If

        If SendCommand("CODE" & Code, 2000) <> "OK" Then
            Status("Security code rejected by MIC", Color.Red)
            LeaveLoader()
            Exit Sub
        End If

        If MICProgrammer.IsHighSpeed() Then
            If SendCommand("BAUD" & Format(HighSpeedBaud), 2000) <> "OK" Then
                Status("MIC did not change to high speed", Color.Red)
                LeaveLoader()
                Exit Sub
            End If
            ' The loader answers at the old rate and then changes, so give it time before the
            ' first byte at the new rate.
            Camset.Delay(100)
            Camset.SetupCommPort(HighSpeedBaud, IO.Ports.Parity.None, 8, 1)
        End If

        MICProgrammer.ResetProgressBar(0, Records.Count)
        For Index = 0 To Records.Count - 1
            ' A record answered ER (bad checksum) or not answered is sent again, three sends in all.
            Tries = 0
            Do
                Reply = SendCommand(Records(Index), 1000)
                Tries = Tries + 1
            Loop Until Reply = "OK" Or Tries = 3
            If Reply <> "OK" Then
                Status("Upload failed at record " & Format(Index + 1), Color.Red)
                LeaveLoader()
                Exit Sub
            End If
            MICProgrammer.SetProgress(Index + 1)
        Next

        If SendCommand("RUN", 2000) = "OK" Then
            Status("Upload complete", Color.DarkGreen)
        Else
            Status("MIC did not confirm the restart", Color.Red)
        End If
        LeaveLoader()
    End Sub

    ''' <summary>
    ''' Called by Camset.GotData for each byte while IncomingDataFor is ProgrammerReceive. A CR or
    ''' LF ends a line; the last READY, OK or ER line is the answer SendCommand waits for. Other
    ''' lines, such as the boot text after a restart, are not answers.
    ''' </summary>
    Public Sub ReceiveData(ByVal Data As Byte)
        If Data = 13 Or Data = 10 Then
            If ReceivedLine = "READY" Or ReceivedLine = "OK" Or ReceivedLine = "ER" Then
                Answer = ReceivedLine
                AnswerSaved = True
            End If
            ReceivedLine = ""
        Else
            ReceivedLine = ReceivedLine & Chr(Data)
        End If
    End Sub

    ''' <summary>
    ''' The MOT file named on the page: the single MOT file, or the file that the MIC file lists
    ''' for the chosen model and protocol, which sits beside the MIC file. "" when there is none.
    ''' </summary>
    Private Function MOTFilename() As String
        Dim MICFile As New DataSet
        Dim MICName As String = MICProgrammer.GetMICFilename()

        MOTFilename = MICProgrammer.GetMOTFilename()
        If MOTFilename = "" And MICName <> "" Then
            MICFile.ReadXml(MICName)
            For Each Row As DataRow In MICFile.Tables("MOTFiles").Rows
                If Row.Item("Model").ToString = MICProgrammer.GetSelectedModel() And _
                Row.Item("Protocol").ToString = MICProgrammer.GetSelectedProtocol() Then
                    ' The folder ends at the last \ or /, whichever separator the path uses.
                    Return Left(MICName, Math.Max(InStrRev(MICName, "\"), InStrRev(MICName, "/"))) & Row.Item("Filename").ToString
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Restarts the MIC (or asks for it to be powered), takes the link over at the loader's
    ''' settings and sends PROG until the loader answers READY, for up to 20 seconds.
    ''' </summary>
    Private Function EnterLoader() As Boolean
        Dim StartTime As Double

        OldBaud = Camset.SerialPort.BaudRate
        OldParity = Camset.SerialPort.Parity
        OldDataBits = Camset.SerialPort.DataBits
        OldStopBits = Camset.SerialPort.StopBits

        If MICProgrammer.IsTelemetery() And Not MICProgrammer.IsOldHeader() Then
            ' Sent in the protocol the MIC runs now, before the link is changed.
            Status("Restarting MIC", Color.Black)
            If Not Camset.Protocol Is Nothing Then Camset.Protocol.ResetMic()
        ElseIf MICProgrammer.IsTelemetery() Then
            Status("Plug in the telemetry programming header and power the MIC now", Color.Black)
        Else
            Status("Connect the 900-200 and power the MIC now", Color.Black)
        End If

        Camset.IncomingDataFor = Camset.ProgrammerReceive
        Camset.SetupCommPort(LoaderBaud, IO.Ports.Parity.None, 8, 1)

        StartTime = DateAndTime.Timer
        Do
            If SendCommand("PROG", 500) = "READY" Then
                Status("MIC boot loader found", Color.Black)
                Return True
            End If
        Loop Until ((DateAndTime.Timer - StartTime + 86400) Mod 86400) >= 20

        Status("MIC boot loader not found", Color.Red)
        Return False
    End Function

    ''' <summary>
    ''' Gives the link back to the protocol class at the settings it had before.
    ''' </summary>
    Private Sub LeaveLoader()
        Camset.SetupCommPort(OldBaud, OldParity, OldDataBits, OldStopBits)
        Camset.IncomingDataFor = Camset.ProtocolClassReceive
    End Sub

    ''' <summary>
    ''' Sends Command and a CR, then waits up to WaitmS for an answer line. Returns the line, or ""
    ''' when nothing came.
    ''' </summary>
    Private Function SendCommand(ByVal Command As String, ByVal WaitmS As Integer) As String
        Dim StartTime As Double

        ReceivedLine = ""
        Answer = ""
        AnswerSaved = False
        Communications.Transmit(Command & vbCr)

        StartTime = DateAndTime.Timer
        Do Until AnswerSaved = True Or ((DateAndTime.Timer - StartTime + 86400) Mod 86400) >= (WaitmS / 1000)
            Application.DoEvents()
        Loop

        SendCommand = Answer
    End Function

    Private Sub Status(ByVal Text As String, ByVal TextColour As Color)
        MICProgrammer.AddStatusText(Text & vbCrLf, TextColour, 8)
    End Sub

End Module
