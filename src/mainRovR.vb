' Drives a serial-attached RovR receiver from a Windows form. The user picks a port, the form
' wakes the device, reads its serial number and version and a 256-byte configuration dump, and
' shows gain and frequency. Every command goes through RovRcommand, which sends ESC, then the
' command text one character at a time, then CR. A 100 ms timer polls for ping, ID and PI lines
' and highlights them briefly. SemaPhore is set during dumps and reprogramming so the timer leaves
' the port alone, and EEimage holds the parsed configuration, public so other dialogs can use it.
Imports System.IO.Ports


Public Class mainRovR
    ''' <summary>
    ''' Configured and opened in OpenSerialPort, and closed, ignoring errors, on Exit and on form
    ''' closing.
    ''' </summary>
    Private WithEvents serialPort As System.IO.Ports.SerialPort = New System.IO.Ports.SerialPort
    Private port_list As Byte()
    Private instring As String 'serial port command holder
    Private firsttworecords As Short
    Private RovRid As String
    Private RovRstatus As String
    Private RovRtext As String = ""
    Private DebugOff As String = ""
    Private ESCdelay As Short = 900
    Private ChrDelay As Short = 200
    Private RovRversion As Short
    Private Freq(15) As Short
    ''' <summary>
    ''' Index of the port chosen last time in the sorted port list; -1 until a port has been opened.
    ''' </summary>
    Private comsel As Short = -1
    ''' <summary>
    ''' Receives raw replies before CR/LF handling; Read is always called with the current
    ''' BytesToRead as the count.
    ''' </summary>
    Private readbuffer(4000) As Char
    Private tick2 As Integer = 0
    Private rcount As Integer
    Private inbyte As Byte
    Private pChar As Char = "p"c
    ''' <summary>
    ''' Filled at indices 0 to 255 by ParseDump. Index 0 is read as the firmware version, and index
    ''' 1 as an offset into a table that starts at index 192, used for the frequency.
    ''' </summary>
    Public EEimage(256) As Short
    ''' <summary>
    ''' Byte addresses within EEimage; of these, EE_GAIN and EE_FLAGS are read in the shown code.
    ''' </summary>
    Private EE_PIMIN As Byte = 17
    Private EE_PIMAX As Byte = 18
    Private EE_GAIN As Byte = 28
    Private EE_FLAGS As Byte = 26
    Private EE_FILTER As Byte = 31
    Private EE_CHANNELS As Byte = 24
    Private RovRgain As Short
    Private RovRflags As Short
    Private ClearNext As Boolean = False
    ''' <summary>
    ''' Flow-control bytes the device sends while firmware records are written in
    ''' ReProgramRovRToolStripMenuItem_Click.
    ''' </summary>
    Public Const XON As Byte = &H11
    Public Const XOFF As Byte = &H13
    Public Const XACK As Byte = &H6
    ''' <summary>
    ''' The sound is only played when this file existed at form load, which sets OKtoPing.
    ''' </summary>
    Private PingPath As String = Application.StartupPath + "\shortPing.wav"
    Private OKtoPing As Boolean = False
    Private MutePing As Boolean = False
    Public SemaPhore As Boolean = False 'used to disable thread from using serial port during rovr dumps
    Public EEchanged As Boolean = False
    Private RovRSerialandVersion As String = "" 'result of dump
    Private RovRSerial As String = "" 'result of dump
    Private RovRFreq As String = ""
    ''' <summary>
    ''' Counts down once per timer tick; when it reaches zero the tag highlight colours are reset.
    ''' </summary>
    Private TagTimer As Integer = 0
    Private Dfreq As String = ""
    Private Dtype As String = ""
    Private Dvalue As String = ""
    Private Dstrength As String = ""

    Private Sub RovRtoolMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The timer stays off until a connect handler sees the status "Connected".
        Timer1.Enabled = False
        Timer1.Interval = 100
        If My.Computer.FileSystem.FileExists(PingPath) = True Then
            OKtoPing = True
        End If
        RovRstatus = "Not Connected"
        ToolStripStatusRovR.Text = RovRstatus
        Me.Refresh() ' Clear form

    End Sub

    Private Sub ConSyncButton_Click(sender As Object, e As EventArgs) Handles ConSyncButton.Click
        ' The same button reconnects: when already connected it only re-reads the dump, otherwise
        ' it opens a port first.
        If RovRstatus = "Connected" Then
            ResetAndRefresh()
        Else
            ConnectSync()
        End If

        ToolStripStatusRovR.Text = RovRstatus
        If RovRstatus = "Connected" Then
            Timer1.Enabled = True
        End If
        Me.Refresh() ' Clear form

    End Sub

    Private Sub ConnectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConnectToolStripMenuItem.Click
        If RovRstatus = "Connected" Then
            ResetAndRefresh()
        Else
            ConnectSync()
        End If

        ToolStripStatusRovR.Text = RovRstatus
        If RovRstatus = "Connected" Then
            Timer1.Enabled = True
        End If
        Me.Refresh() ' Clear form
    End Sub


    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim About As New About

        About.Show()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Try
            serialPort.Close()
        Catch ex As Exception
        End Try
        Application.Exit()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Returns the device reply with CR and LF removed. A reply under 5 characters sets the status
    ''' to Error but is still returned. On a port exception it shows a message and returns what
    ''' instring held by then.
    ''' </summary>
    Function ReadEE(address As String) As String 'address must be even and 4 hex chars
        instring = ""
        Dim i As Int32

        Try
            RovRcommand("w<" + address)

            Threading.Thread.Sleep(20)

            rcount = serialPort.BytesToRead
            ' Waits, once the reply has begun, until BytesToRead stops growing between two 20 ms
            ' samples, for at most about 200 ms, so the whole reply is read in one call.
            For i = 1 To 10
                Threading.Thread.Sleep(20)
                If rcount > 0 And serialPort.BytesToRead = rcount Then
                    Exit For
                End If
            Next
            rcount = serialPort.BytesToRead
            instring = ""
            ' With 3 bytes or fewer nothing is read, instring stays empty and the status below
            ' becomes Error.
            If serialPort.BytesToRead > 3 Then
                serialPort.Read(readbuffer, 0, rcount)
                For i = 1 To rcount
                    If readbuffer(i - 1) <> ChrW(10) And readbuffer(i - 1) <> ChrW(13) Then
                        instring = instring + readbuffer(i - 1)
                    End If
                Next
            End If

            If Len(instring) < 5 Then
                RovRstatus = "Error"
                ToolStripStatusRovR.Text = RovRstatus
                Me.Refresh()
            End If
            ' Drops any bytes that arrived after the read, so they are not mistaken for the next
            ' reply.
            serialPort.DiscardInBuffer()
        Catch
            MsgBox("Serial Port Error")
        End Try
        Return instring
    End Function

    Sub WriteEE(address As String, data As String) 'address and data must be even and 4 hex chars
        ' Sends without reading a reply; for example WriteEE("0010", "00FF") sends "w>001000FF".
        Cursor = Cursors.WaitCursor

        RovRcommand("w>" + address + data)
        Cursor = Cursors.Default
    End Sub



    ''' <summary>
    ''' Sleeps 100 ms, clears input, sends ESC and consumes one reply byte; a read timeout is
    ''' swallowed. It then sends each character with a 50 ms gap and ends with CR, so a 6-character
    ''' command takes at least about 400 ms.
    ''' </summary>
    Private Sub RovRcommand(command As String)

        Dim i, j As Short

        Threading.Thread.Sleep(100)
        serialPort.DiscardInBuffer()
        serialPort.Write(ChrW(27))
        Try
            inbyte = serialPort.ReadByte()
        Catch    ' clear character from buffer
        End Try
        Try
            serialPort.DiscardInBuffer()
            j = Len(command)

            For i = 1 To j
                serialPort.Write(command, i - 1, 1)
                Threading.Thread.Sleep(50)
            Next

            serialPort.Write(ChrW(13)) 'end of command char
        Catch
            MsgBox("Serial Port Error")
        End Try

    End Sub


    ''' <summary>
    ''' Handles at most one reply line per tick; any further bytes stay buffered for later ticks.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim val1 As Integer
        Dim tagdelay As Integer = 4
        '   if we are connected and not in a semaphore(disconnected times) then do work

        If Not RovRstatus = "Connected" Then
            Return
        End If
        If SemaPhore = True Then
            serialPort.DiscardInBuffer()
            Return
        End If

        ' TagTimer counts ticks since the last tag line; at 100 ms per tick, tagdelay = 4 keeps
        ' the highlight for about 400 ms.
        If TagTimer > 0 Then
            TagTimer -= 1
        End If
        If TagTimer = 0 Then
            SSProgressBar.ForeColor = Color.Beige
            IDlabel.ForeColor = Color.Beige
        End If
        RovRtext = ""       ' results holder
        rcount = serialPort.BytesToRead
        If rcount <> 0 Then
            Try
                Threading.Thread.Sleep(10)
                ' Splits on NewLine, which OpenSerialPort sets to CR, and waits up to ReadTimeout
                ' if no CR arrives; a timeout is swallowed by the empty Catch.
                instring = serialPort.ReadLine()
                If Mid(instring, 1, 1) = pChar Then 'ping detected
                    ' The two characters after "p" give the strength; for example "p72" shows 72
                    ' in green, while "p40" stays yellow.
                    val1 = Val(Mid(instring, 2, 2))
                    SSProgressBar.Value = val1
                    SSProgressBar.ForeColor = Color.Yellow
                    If val1 > 50 Then SSProgressBar.ForeColor = Color.Green
                    TagTimer = tagdelay
                    If OKtoPing = True And MuteCB.Checked = False Then My.Computer.Audio.Play(PingPath)
                End If
                ' Text after "ID=" or "PI=" is shown as is, and the label is red until TagTimer
                ' runs out.
                If Mid(instring, 1, 3) = "ID=" Then  'ID detected
                    ID_PI_value.Text = Mid(instring, 4)
                    IDlabel.Text = "ID:"
                    IDlabel.ForeColor = Color.Red
                    TagTimer = tagdelay
                End If
                If Mid(instring, 1, 3) = "PI=" Then 'PI detected
                    ID_PI_value.Text = Mid(instring, 4)
                    IDlabel.Text = "PI:"
                    IDlabel.ForeColor = Color.Red
                    TagTimer = tagdelay
                End If

                ' Do not discard buffer, may have other stuff in it
            Catch
            End Try
        End If


        Me.Refresh() ' Clear form
    End Sub

    Private Sub mainRovR_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            serialPort.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes each non-comment line of a .hex file to the device, pacing the writes with XOFF/XON.
    ''' It asks for typed confirmation first, and afterwards re-reads the dump as if connected.
    ''' </summary>
    Private Sub ReProgramRovRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReProgramRovRToolStripMenuItem.Click
        Dim sInput As String
        Dim HexPath As String
        Dim instring As String
        Dim RecordNumber As Integer
        Dim inbyteLocal As Byte
        Dim i As Integer


        sInput = InputBox("Are you Sure? If so, type YES", "About to Re-Program RovR")
        If sInput <> "YES" Then
            MsgBox("Re-Program Failed:  You must type 'YES' in capital letters")
            Return
        End If
        ToolStripProgressBarDownload.Value = 0

        Dim fileDialog As New OpenFileDialog
        Try
            fileDialog.Filter = "RovR Firmware Files (*.hex)|*.hex"
            fileDialog.DefaultExt = ".hex"
            If fileDialog.ShowDialog <> DialogResult.OK Then
                Return
            End If
            HexPath = fileDialog.FileName()
            If HexPath = "" Then
                Return
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message) 'file not in DIR
            Return
        End Try
        SemaPhore = True
        Try
            If RovRstatus = "Connected" Then
                ' "x" is sent only over an existing connection; otherwise the user must put the
                ' device into the waiting state by hand.
                RovRcommand("x")
            End If

            If MsgBox("Wait for RovR-LED solid on before proceding", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                SemaPhore = False
                Return
            End If
            RecordNumber = 0
            serialPort.DiscardInBuffer()

            ' This 200 ms timeout stays in effect afterwards, so later reads, including the ESC
            ' reply in RovRcommand, give up after 200 ms.
            serialPort.ReadTimeout = 200
            FileOpen(1, HexPath, OpenMode.Input)
            Do While Not EOF(1)
                instring = LineInput(1)
                ' Lines starting with ";" are neither sent nor counted.
                If Strings.Left(instring, 1) <> ";" Then
                    serialPort.WriteLine(instring)
                    inbyteLocal = 0
                    Threading.Thread.Sleep(2)

                    ' Polls for about 10 ms for one reply byte; no byte leaves inbyteLocal at 0
                    ' and the next line is sent.
                    For i = 1 To 10
                        Threading.Thread.Sleep(1)
                        If serialPort.BytesToRead = 0 Then Continue For

                        inbyteLocal = serialPort.ReadByte()
                        Exit For
                    Next

                    i = 0

                    ' After XOFF the next record waits up to 200 x 2 ms for XON.
                    If inbyteLocal = XOFF Then      'xoff received wait for xon
                        For i = 1 To 200
                            Threading.Thread.Sleep(2)
                            If serialPort.BytesToRead = 0 Then Continue For
                            inbyteLocal = serialPort.ReadByte()
                            If inbyteLocal <> XON Then Continue For 'if not xon continue
                            Exit For
                        Next
                        ' When the loop runs out without XON, i ends at 201, so this check detects
                        ' a wait of about 400 ms that failed.
                        If i > 200 Then
                            FileClose(1)
                            ToolStripStatusRovR.Text = "Program Error"
                            Me.Refresh()
                            MsgBox("Program Error")
                            Return
                        End If

                    End If


                    ToolStripProgressBarDownload.Value += 1
                    RecordNumber += 1

                    ' The bar only shows progress within each block of 100 records, since its
                    ' length is unknown.
                    If ToolStripProgressBarDownload.Value > 99 Then ToolStripProgressBarDownload.Value = 0
                    ToolStripStatusRovR.Text = "downloaded " + Str(RecordNumber)
                End If
                Me.Refresh()
            Loop
            FileClose(1)
            ToolStripStatusRovR.Text = "Program Complete"
            serialPort.Handshake = Handshake.None
            ToolStripProgressBarDownload.Value = 0

            MsgBox("Program Complete, wait for LED flash before proceding")
            ' The status is forced to Connected so that ResetAndRefresh re-reads the dump after
            ' reprogramming.
            RovRstatus = "Connected"
            ResetAndRefresh()
            ToolStripStatusRovR.Text = RovRstatus

        Catch ex As Exception
            FileClose(1)
            RovRstatus = "Error"
            MessageBox.Show(ex.Message)
            Me.Refresh()
        End Try
        Me.Refresh()

    End Sub


    ''' <summary>
    ''' Opens a port and counts the device as Connected if any byte arrives within about 200 ms of
    ''' the wake-up. Only then does it read the dump.
    ''' </summary>
    Private Sub ConnectSync()

        If OpenSerialPort() = False Then
            MsgBox("Port Open Failure")
            RovRstatus = "Not Connected"
            Return
        End If
        RovRstatus = "Enabled"
        instring = ""

        Try
            serialPort.DiscardInBuffer()

            ' RovRcommand adds its own ESC and CR, so the device receives ESC, CR, CR.
            RovRcommand(ChrW(13))

        Catch
            MsgBox("Serial Port Error")
        End Try
        Dim RovRtries As Integer
        For RovRtries = 1 To 10
            Threading.Thread.Sleep(20)
            If serialPort.BytesToRead > 0 Then
                RovRstatus = "Connected"
                Exit For
            End If
        Next
        If RovRstatus = "Connected" Then
            ResetAndRefresh()
        End If
        ToolStripStatusRovR.Text = RovRstatus
        Me.Refresh() ' Clear form
    End Sub

    ''' <summary>
    ''' Sets SemaPhore to keep the timer off the port, sends "p", waits 3 s, and then parses the
    ''' dump. ParseDump clears SemaPhore again.
    ''' </summary>
    Private Sub ResetAndRefresh()
        SemaPhore = True
        instring = ""
        If RovRstatus = "Connected" Then
            Cursor = Cursors.WaitCursor
            Me.Refresh() ' Clear form


            RovRcommand("p")
            Threading.Thread.Sleep(3000)
            ParseDump()
            If RovRstatus <> "Error" Then
                UpdateLabels()
            Else
                RovRstatus = "Error"
            End If
            Cursor = Cursors.Default

        End If

        Me.Refresh() ' Clear form

    End Sub

    ''' <summary>
    ''' Reads the "v" reply for the serial number, then the "w?" hex dump, into EEimage. If the dump
    ''' text is shorter than 847 characters the status becomes Error and EEimage keeps its old
    ''' values.
    ''' </summary>
    Private Sub ParseDump()
        Dim i, j, k As Short
        Dim frhex As String
        SemaPhore = True

        'get serial no and firmware version
        Try
            serialPort.Write(ChrW(13))
            Threading.Thread.Sleep(200)
            serialPort.DiscardInBuffer()
            RovRcommand("v")

            For i = 1 To 5
                Threading.Thread.Sleep(20)
                If serialPort.BytesToRead > 6 Then Exit For
            Next
            instring = ""
            rcount = serialPort.BytesToRead
            If serialPort.BytesToRead > 3 Then
                serialPort.Read(readbuffer, 0, rcount)
            End If
            ' CR becomes a space and LF is dropped, so the lines join into one string with single
            ' separators.
            For i = 1 To rcount
                If readbuffer(i - 1) = ChrW(13) Then
                    readbuffer(i - 1) = ChrW(32)
                End If
                If readbuffer(i - 1) <> ChrW(10) Then
                    instring = instring + readbuffer(i - 1)
                End If
            Next

            RovRSerialandVersion = instring
        Catch
            MsgBox("Serial Port Error")
        End Try

        'parse off serial # w or w/o TRM on the end
        Try
            ' The serial number is the trimmed text before the first "v" or "V". With no "v", i is
            ' 0 and Mid gets a negative length, which throws and leads to the message.
            i = InStr(1, RovRSerialandVersion, "v", CompareMethod.Text)
            RovRSerial = RTrim(Mid(instring, 1, i - 1))
        Catch ex As Exception
            MsgBox("Error parsing Serial Number")
        End Try

        ConSyncButton.Text = "Connected to" + ChrW(13) + ChrW(13) + RovRSerial 'update main form with serial #

        ' discard serial # and version data
        serialPort.DiscardInBuffer()
        RovRcommand("w?")    ' dump command
        instring = "" 'holds serial port records

        ' Waits up to about 1 s for more than 845 bytes, the size of a full dump.
        For i = 1 To 50
            Threading.Thread.Sleep(20)
            If serialPort.BytesToRead > 845 Then Exit For
        Next
        Threading.Thread.Sleep(20)
        rcount = serialPort.BytesToRead
        If serialPort.BytesToRead > 3 Then
            serialPort.Read(readbuffer, 0, rcount)
        End If
        instring = ""
        For i = 1 To rcount
            If readbuffer(i - 1) = ChrW(13) Then
                readbuffer(i - 1) = ChrW(32)
            End If
            If readbuffer(i - 1) <> ChrW(10) Then
                instring = instring + readbuffer(i - 1)
            End If
        Next


        Try
            i = InStr(1, instring, "00 :", CompareMethod.Text)
            instring = RTrim(Mid(instring, 1, rcount))
        Catch ex As Exception
            MsgBox("Error parsing RovR config")
        End Try
        ' Cleared before the length check, so the timer resumes even when the dump is judged bad.
        SemaPhore = False
        If Len(instring) < 847 Then
            RovRstatus = "Error"
            Return
        End If

        j = 1
        k = 1

        ' Each row of 16 bytes takes 3 characters per byte plus a 5-character row prefix, starting
        ' at an offset of 2. For example, i = 0 reads position 7, i = 15 reads 52, and i = 16
        ' reads 60.
        For i = 0 To 255   'convert text to array of 16 bit numbers
            k = Int(i / 16)
            j = 2 + 5 * (k + 1) + (i * 3)
            frhex = Mid(instring, j, 2)
            EEimage(i) = Convert.ToInt16(frhex, 16)

        Next
        RovRversion = EEimage(0)
        ' EEimage(1) selects an entry in the table at index 192. For example, an entry of 20 gives
        ' 300 + 50 = 350, shown as "35.0 kHz"; a fraction from odd entries is rounded when stored
        ' in a Short.
        Freq(0) = 300 + EEimage(192 + EEimage(1)) * 5 / 2
        RovRgain = EEimage(EE_GAIN)
        RovRflags = EEimage(EE_FLAGS)

        UpdateLabels() 'update display
    End Sub

    ''' <summary>
    ''' Shows gain and frequency and enables the device menus only when Connected; any other status
    ''' resets the button, disables the controls and clears the strength bar.
    ''' </summary>
    Private Sub UpdateLabels()
        Dim x As String = ""
        If RovRstatus = "Connected" Then
            GainTB.Value = RovRgain
            GainLabel.Text = RovRgain
            Freq(0) = 300 + EEimage(192 + EEimage(1)) * 5 / 2
            x = Convert.ToString(Freq(0))
            ' Treats the value as tenths of a kHz with three digits, for example 350 becomes
            ' "35.0".
            x = x.Insert(2, ".")
            FreqLabel.Text = x + " kHz"
            GainTB.Enabled = True
            FreqToolStripMenuItem.Enabled = True
            EERWToolStripMenuItem.Enabled = True
            ReProgramRovRToolStripMenuItem.Enabled = True
        Else
            ConSyncButton.Text = "Connect"
            GainTB.Enabled = False
            FreqToolStripMenuItem.Enabled = False
            EERWToolStripMenuItem.Enabled = False
            ReProgramRovRToolStripMenuItem.Enabled = False
            SSProgressBar.Value = 0
            SSProgressBar.ForeColor = Color.Yellow
        End If
        Me.Refresh() ' Clear form
    End Sub
    ''' <summary>
    ''' Returns True only when the user confirmed a port in connectForm and it opened. On success it
    ''' saves the selected index in comsel.
    ''' </summary>
    Private Function OpenSerialPort()
        Dim returnstatus As Boolean = False
        Dim portForm As New connectForm
        Dim ports As String
        Dim lastchar As String
        Dim i As Integer
        portForm.ddPort.Sorted = True

        Try
            Dim portnames As String()

            portnames = System.IO.Ports.SerialPort.GetPortNames()
            i = 0
            For Each ports In portnames
                lastchar = Strings.Right(ports, 1)
                ' A port name that ends in a non-digit loses that last character, for example
                ' "COM3a" is listed as "COM3".
                If lastchar > "9" Or lastchar < "0" Then ports = Strings.Left(ports, Len(ports) - 1)
                portForm.ddPort.Items.Add(ports)
                i += 1
            Next
        Catch ex As Exception
            MessageBox.Show("No Serial Ports Available!")
            Return returnstatus
        End Try
        If i = 0 Then
            MessageBox.Show("No Serial Ports Available!")
            Return returnstatus
        End If
        ' comsel is an index into the sorted list, reused to preselect the previously chosen port
        ' while the list still reaches it.
        If comsel = -1 Or comsel >= portForm.ddPort.Items.Count Then
            portForm.ddPort.SelectedIndex = 0
        Else
            portForm.ddPort.SelectedIndex = comsel
        End If

        portForm.ddPort.Sorted = True

        portForm.ShowDialog()
        If portForm.DialogResult <> Windows.Forms.DialogResult.OK Then
            Return returnstatus
        End If

        If serialPort.IsOpen = True Then serialPort.Close()
        Try
            With serialPort
                .PortName = portForm.ddPort.Text
                .BaudRate = GlobalVariables.SURbaud
                .Parity = Parity.None
                .DataBits = 8
                .StopBits = StopBits.One
                .ReadBufferSize = 1000
                ' The 10 s timeouts apply to ReadLine in the timer and to the ESC reply read in
                ' RovRcommand, until reprogramming lowers ReadTimeout.
                .ReadTimeout = 10000
                .WriteTimeout = 10000
                .Handshake = Handshake.None
                .NewLine = Chr(13) 'to get past a bug in my driver which requires a NewLine Char being set
                serialPort.Open()
            End With

        Catch ex As Exception
            RovRstatus = "Error"
            MessageBox.Show(ex.Message)
            Return returnstatus
        End Try

        comsel = portForm.ddPort.SelectedIndex
        ESCdelay = 900
        returnstatus = True

        Return returnstatus
    End Function

    ''' <summary>
    ''' Sends every scroll step straight to the device as "g" plus hex, for example 26 gives "g1A".
    ''' The local copy in EEimage is updated so later displays match without a new dump.
    ''' </summary>
    Private Sub GainTB_Scroll(sender As Object, e As EventArgs) Handles GainTB.Scroll
        Dim val1 As Byte
        val1 = GainTB.Value
        GainLabel.Text = Convert.ToString(val1)
        RovRcommand("g" + Hex(val1))
        EEimage(EE_GAIN) = val1
        RovRgain = EEimage(EE_GAIN)
        Threading.Thread.Sleep(200)
    End Sub

    Private Sub FreqToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FreqToolStripMenuItem.Click
        Dim FreqDialog As New FreqDialog
        Dim sfr As String = ""
        FreqDialog.ShowDialog() 'invoke freq entry dialog
        If FreqDialog.DialogResult = DialogResult.OK Then
            ' EEimage(1) is sent as two hex digits, for example 5 becomes "U05"; the label then
            ' uses that same value.
            sfr = Hex(EEimage(1))
            If Len(sfr) = 1 Then sfr = "0" + sfr
            RovRcommand("U" + sfr)
            UpdateLabels()
            SemaPhore = False
        Else
            SemaPhore = False
        End If

        ToolStripStatusRovR.Text = RovRstatus
        Me.Refresh() ' Clear form
    End Sub


    ''' <summary>
    ''' After OK the dump is re-read only if EEchanged is True. After Cancel it is always re-read,
    ''' so the display matches the device again.
    ''' </summary>
    Private Sub EERWToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EERWToolStripMenuItem.Click
        Dim EERWDialog As New EERWDialog
        EERWDialog.ShowDialog()
        If EERWDialog.DialogResult = DialogResult.OK Then
            If EEchanged = True Then
                EEchanged = False
                ResetAndRefresh()

            End If
            SemaPhore = False
        Else
            EEchanged = False
            ResetAndRefresh()
            SemaPhore = False
        End If

        ToolStripStatusRovR.Text = RovRstatus
        Me.Refresh() ' Clear form
    End Sub
End Class
