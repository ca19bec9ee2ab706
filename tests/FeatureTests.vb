''' <summary>
''' One test a feature, each through Form1 as the program makes it: its buttons, menus and timers,
''' read back from the port, the files it writes and the fields it changes.
''' </summary>
Public Class FeatureTests

    ''' <summary>
    ''' Four zero bytes come before the fifth byte of every frame sent; a payload, if any, follows
    ''' that byte.
    ''' </summary>
    Private ReadOnly Preamble As Byte() = {0, 0, 0, 0}

    ''' <summary>
    ''' With Start's settings, opening writes one frame at once: preamble, byte 196 and 1664 bytes
    ''' holding the first bank line padded to 64 characters; Seen stays empty, so no modal window
    ''' opens.
    ''' </summary>
    <Fact> Sub StartReadsTheSettingsAndSendsTheFirstBankLine()
        Dim F = Start()
        Dim Data = Sent()
        Assert.Equal(Preamble.Concat({196}), Data.Take(5))
        Assert.Equal("First line".PadRight(64), RTOf(Data, 5))
        Assert.Equal({"23A5", "RADIO", "ONE", "TRAFFIC", "WEATHER", "10", "1", "1", "1", "99.5", "101.1", "", Bank},
            {F.txtPICode.Text, F.txtPscode.Text, F.txtPS2.Text, F.txtTrafficPS.Text, F.txtWeatherPS.Text, F.txtPTY.Text,
             F.txtMS.Text, F.txtDI.Text, F.txtTP.Text, F.txtAF1.Text, F.txtAF2.Text, F.txtAF3.Text, F.OpenFileDialog1.FileName})
        Assert.Equal("RADIO", F.txtActualPS.Text)
        Assert.Empty(Seen)
        F.Close()
    End Sub

    <Fact> Sub FirstStartWithoutSettingsUnlocksTheParameters()
        File.Delete(Ini)
        Dim F = Start(False)
        ' Without a settings file the first-start window is the first modal window, and the fields
        ' and send button are opened for editing.
        Assert.IsType(Of frmFirstStart)(Seen(0))
        Assert.False(F.txtPICode.ReadOnly)
        Assert.True(F.btnSEND.Visible)
        ' With no bank, the bank timer sends the bank box's own line.
        Sent()
        Raise(F.TimerRT, "Tick")
        ' TrimEnd drops the spaces that pad every RT to 64 characters.
        Assert.Equal("EC 2005 RDS Encoder", RTOf(Sent(), 5).TrimEnd())
        F.Close()
    End Sub

    <Fact> Sub SendAllWritesThePSThenTheRT()
        Dim F = Start()
        Sent()
        F.cmdSendEnc.PerformClick()
        Dim Data = Sent()
        ' Send All writes a single frame of 4 + 1 + 416 + 1664 = 2085 bytes: the PS, 4 groups of 4
        ' blocks of 26 bits, then the RT's 16 groups with no second preamble, so the RT starts at
        ' offset 421.
        Assert.Equal(4 + 1 + 416 + 1664, Data.Length)
        Assert.Equal(Preamble.Concat({173}), Data.Take(5))
        ' Each byte carries one bit on bit 0 and another on bit 1, so none exceeds 3; Blocks reads
        ' one of these two streams.
        Assert.True(Data.Skip(5).All(Function(X) X <= 3))
        ' Shifting off the 10 check bits leaves block A's information word, the PI code.
        Assert.Equal(&H23A5, Blocks(Data, 5, 416)(0) >> 10)
        Assert.Equal("RADIO   ", PSOf(Data, 5))
        Assert.Equal("First line".PadRight(64), RTOf(Data, 421))
        ' The toolbar button and the File menu item must write the same bytes.
        Raise(F.toolBar, "ButtonClick", New ToolBarButtonClickEventArgs(F.btnSEND))
        Assert.Equal(Data, Sent())
        F.mnuFileSend.PerformClick()
        Assert.Equal(Data, Sent())
        F.Close()
    End Sub

    <Fact> Sub NormalSendsTheMainPSAndEndsRTIntoPS()
        Dim F = Start()
        F.btnRTPS.PerformClick()
        Sent()
        F.btnNormal.PerformClick()
        Dim Data = Sent()
        ' Normal writes only the PS frame, 4 + 1 + 416 = 421 bytes, and moves PS control from the
        ' RT-into-PS timer back to the PS timer.
        Assert.Equal(4 + 1 + 416, Data.Length)
        Assert.Equal(228, Data(4))
        Assert.Equal("RADIO   ", PSOf(Data, 5))
        Assert.False(F.TimerRTPS.Enabled)
        Assert.True(F.TimerPS.Enabled)
        F.Close()
    End Sub

    <Fact> Sub AlternatingSendsPS2AndPS1InTurn()
        Dim F = Start()
        Sent()
        F.chkPSAlternate.Checked = True
        ' Checking the box writes nothing; only the PS timer's ticks do.
        Assert.Empty(Sent())
        ' PS1 is current at start, so the first tick gives PS2 and later ticks swap; unchecking
        ' writes PS1 at once.
        For Each Expected In {"ONE     ", "RADIO   ", "ONE     "}
            Raise(F.TimerPS, "Tick")
            Assert.Equal(Expected, PSOf(Sent(), 5))
        Next
        F.chkPSAlternate.Checked = False
        Assert.Equal("RADIO   ", PSOf(Sent(), 5))
        F.Close()
    End Sub

    <Fact> Sub WeatherSendsTheWeatherPSAndStopsThePSTimers()
        Dim F = Start()
        F.TimerPS.Enabled = True
        F.TimerRTPS.Enabled = True
        Sent()
        F.btnWeather.PerformClick()
        Dim Data = Sent()
        Assert.Equal(228, Data(4))
        Assert.Equal("WEATHER ", PSOf(Data, 5))
        Assert.False(F.TimerPS.Enabled Or F.TimerRTPS.Enabled)
        F.Close()
    End Sub

    <Fact> Sub TrafficAnnouncementStartsAndEnds()
        Dim F = Start()
        Sent()
        ' The button and the menu item must act alike, so each is run and checked in turn.
        For Each TA1 As Action In {Sub() F.TA1.PerformClick(), Sub() F.mnuTA1.PerformClick()}
            TA1()
            Dim Data = Sent()
            ' Starting an announcement writes two frames back to back: a bare preamble with byte
            ' 219, then a PS frame with byte 228 whose text starts at offset 10.
            Assert.Equal(Preamble.Concat({219}).Concat(Preamble).Concat({228}), Data.Take(10))
            Assert.Equal("TRAFFIC ", PSOf(Data, 10))
            ' TA is bit 4 of block B: TP (1) in groups 5-8 on bit 1, 0 in groups 1-4 on bit 0.
            Assert.Equal(16, Blocks(Data, 10, 416, 1)(1) >> 10 And 16)
            Assert.Equal(0, Blocks(Data, 10, 416, 0)(1) >> 10 And 16)
            ' Starting arms TimerTAmax, whose tick the next loop shows ends the announcement, and
            ' stops the PS timer.
            Assert.True(F.TimerTAmax.Enabled)
            Assert.False(F.TimerPS.Enabled)
        Next
        For Each TA0 As Action In {Sub() F.TA0.PerformClick(), Sub() F.mnuTA0.PerformClick(), Sub() Raise(F.TimerTAmax, "Tick")}
            ' TimerTAmax is re-armed before each way, so its being off afterwards shows that this
            ' way stopped it.
            F.TimerTAmax.Enabled = True
            TA0()
            Dim Data = Sent()
            ' Ending writes the bare frame with byte 146, then a PS frame restoring PS1, and hands
            ' PS control back to the PS timer.
            Assert.Equal(Preamble.Concat({146}).Concat(Preamble).Concat({228}), Data.Take(10))
            Assert.Equal("RADIO   ", PSOf(Data, 10))
            Assert.False(F.TimerTAmax.Enabled)
            Assert.True(F.TimerPS.Enabled)
        Next
        F.Close()
    End Sub

    <Fact> Sub TimeSendsTodaysDateHourAndMinute()
        Dim F = Start()
        Sent()
        Dim Before = Now
        F.cmdTestTime.PerformClick()
        Dim Data = Sent()
        ' Time is one group of four blocks: 4 + 1 + 104 = 109 bytes.
        Assert.Equal(4 + 1 + 104, Data.Length)
        Assert.Equal(183, Data(4))
        ' Every byte is 0 or 3, so both bit streams carry the same group.
        Assert.True(Data.Skip(5).All(Function(X) X = 0 Or X = 3))
        Dim B = Blocks(Data, 5, 104)
        ' The 17-bit day number takes its top 2 bits from the low 2 bits of block B's information
        ' word and its low 15 from bits 15 to 1 of block C's.
        Dim MJD = ((B(1) >> 10) And 3) * 32768 + ((B(2) >> 11) And 32767)
        ' The hour is 5 bits, bit 0 of C's word above bits 15 to 12 of D's; the minute is bits 11
        ' to 6 of D's; 14:07 gives 14 * 60 + 7 = 847.
        Dim Minutes = (((B(2) >> 10) And 1) * 16 + ((B(3) >> 22) And 15)) * 60 + ((B(3) >> 16) And 63)
        Assert.Equal(Before.Date, New Date(1858, 11, 17).AddDays(MJD))
        ' A minute boundary may pass between reading Before and the send, so the sent time may be
        ' one minute ahead but never behind.
        Assert.InRange(Minutes - (Before.Hour * 60 + Before.Minute), 0, 1)
        ' The clock timer sends only in second 0.
        Dim Second = Now.Second
        ' The tick is raised directly, so no real second 0 is awaited.
        Raise(F.TimerTime, "Tick")
        Assert.Equal(If(Second = 0, 109, 0), Sent().Length)
        F.Close()
    End Sub

    <Fact> Sub RTButtonSendsTheRT()
        Dim F = Start()
        Sent()
        F.ComdRT.PerformClick()
        Dim Data = Sent()
        ' The RT button writes only the RT frame, 4 + 1 + 1664 bytes, with byte 196 as at start.
        Assert.Equal(4 + 1 + 1664, Data.Length)
        Assert.Equal(196, Data(4))
        Assert.Equal("First line".PadRight(64), RTOf(Data, 5))
        F.Close()
    End Sub

    <Fact> Sub BankLinesGoOutInTurn()
        Dim F = Start()
        Dim Other = Path.GetFullPath("other.txt")
        ' The bank has an empty line and a 74-character accented line, which comes out unaccented
        ' and cut to 64 characters: 14 + 50.
        File.WriteAllText(Other, "One" & vbCrLf & vbCrLf & "Žluťoučký kůň " & New String("x"c, 60) & vbCrLf & "Three")
        ' The answer sets the dialog's file name to other.txt before closing it, so opening the
        ' bank reads that file.
        Answer = Sub(D)
                     F.OpenFileDialog1.FileName = Other
                     D.Close()
                 End Sub
        Sent()
        F.btnOpenBank.PerformClick()
        ' Opening writes the first line at once; each tick writes the next non-empty line, and
        ' after the last the first comes again.
        Assert.Equal("One", RTOf(Sent(), 5).TrimEnd())
        For Each Line In {"Zlutoucky kun " & New String("x"c, 50), "Three", "One"}
            Raise(F.TimerRT, "Tick")
            Assert.Equal(Line, RTOf(Sent(), 5).TrimEnd())
        Next
        ' An empty bank has no line to send.
        File.WriteAllText(Other, "")
        Seen.Clear()
        F.btnOpenBank.PerformClick()
        Raise(F.TimerRT, "Tick")
        Assert.Empty(Sent())
        F.Close()
    End Sub

    <Fact> Sub InstantRTStopsTheBankUntilStopped()
        Dim F = Start()
        F.TimerRT.Enabled = True
        Sent()
        F.txtInstantRT.Text = "Zprávy ČRo"
        F.btnInstantRT.PerformClick()
        ' Accented input is written unaccented.
        Assert.Equal("Zpravy CRo", RTOf(Sent(), 5).TrimEnd())
        Assert.False(F.TimerRT.Enabled)
        F.btnStopInstantRT.PerformClick()
        ' Stopping resumes the bank at the line after the one sent at start, skipping the blank
        ' line, and re-enables the bank timer.
        Assert.Equal("Druhy radek", RTOf(Sent(), 5).TrimEnd())
        Assert.True(F.TimerRT.Enabled)
        F.Close()
    End Sub

    <Fact> Sub RTIntoPSSendsCentredPieces()
        Dim F = Start()
        F.txtInstantRT.Text = "RADIO ONE"
        F.btnInstantRT.PerformClick()
        F.btnRTPS.PerformClick()
        Sent()
        Assert.False(F.TimerPS.Enabled)
        Assert.True(F.TimerRTPS.Enabled)
        ' Each word is centred in 8 characters, the smaller half of the spare space on the left:
        ' RADIO leaves 3, so 1 before and 2 after; ONE leaves 5, so 2 before and 3 after; then the
        ' first word comes again.
        For Each Piece In {" RADIO  ", "  ONE   ", " RADIO  "}
            Raise(F.TimerRTPS, "Tick")
            Dim Data = Sent()
            Assert.Equal(228, Data(4))
            Assert.Equal(Piece, PSOf(Data, 5))
        Next
        ' A blank RT has no piece: the tick sends nothing, and ends (a timeout, not a hang, if not).
        F.txtInstantRT.Text = ""
        F.btnInstantRT.PerformClick()
        Sent()
        Assert.True(Threading.Tasks.Task.Run(Sub() Raise(F.TimerRTPS, "Tick")).Wait(5000))
        Assert.Empty(Sent())
        F.Close()
    End Sub

    <Fact> Sub ClosingSavesTheSettingsForTheNextStart()
        Dim F = Start()
        F.txtPICode.Text = "ABCD"
        F.txtPS2.Text = "NEWS"
        F.txtDI.Text = "0"
        F.txtAF7.Text = "107.9"
        F.chkPSAlternate.Checked = True
        F.Close()
        ' Start(False) keeps the saved file, so the fields come back changed and no first-start
        ' window opens.
        F = Start(False)
        Assert.Equal({"ABCD", "NEWS", "0", "107.9", Bank}, {F.txtPICode.Text, F.txtPS2.Text, F.txtDI.Text, F.txtAF7.Text, F.OpenFileDialog1.FileName})
        Assert.True(F.chkPSAlternate.Checked)
        Assert.Empty(Seen)
        F.Close()
        ' An older file with fewer entries: the first start shows, and closing saves all entries.
        File.WriteAllLines(Ini, File.ReadAllLines(Ini).Take(4))
        F = Start(False)
        Assert.IsType(Of frmFirstStart)(Seen(0))
        F.Close()
        ' 20 is the number of entries Start writes, so closing restores every one.
        Assert.Equal(20, File.ReadAllLines(Ini).Length)
    End Sub

    <Fact> Sub ExitEndsTrafficAndSaves()
        Dim F = Start()
        Sent()
        ' Deleting the settings first proves the PI code found later was written by Exit.
        File.Delete(Ini)
        F.mnuExit.PerformClick()
        Dim Data = Sent()
        ' Exit ends an announcement as TA 0 does, even with none running: byte 146, then PS1.
        Assert.Equal(Preamble.Concat({146}).Concat(Preamble).Concat({228}), Data.Take(10))
        Assert.Equal("RADIO   ", PSOf(Data, 10))
        Assert.Contains("""PI code"",""23A5""", File.ReadAllText(Ini))
    End Sub

    <Fact> Sub ExportWritesTheParameterList()
        Dim F = Start()
        File.Delete("C:\EC2005Param.TXT")
        F.cmdParaExport.PerformClick()
        Dim Lines = File.ReadAllLines("C:\EC2005Param.TXT")
        Assert.Contains("Parameters will be Exported", Message(Seen(0)))
        ' The list has 19 lines, the PI code at index 4 and the AF2 entry, named with a trailing
        ' space, at index 11.
        Assert.Equal(19, Lines.Length)
        Assert.Matches("^""PI code"",.*""23A5""$", Lines(4))
        Assert.Matches("^""AF2 "",.*""101.1""$", Lines(11))
        F.Close()
    End Sub

    <Fact> Sub PrintAndPreviewDrawTheList()
        Dim F = Start()
        Dim Pages = 0
        AddHandler F.PrintDocument1.PrintPage, Sub() Pages = Pages + 1
        ' The preview draws the page, and a print after it still makes the PDF.
        Answer = Sub(D)
                     For I = 1 To 50
                         If Pages > 0 Then Exit For
                         Application.DoEvents()
                         Threading.Thread.Sleep(100)
                     Next
                     D.Close()
                 End Sub
        F.cmdPrintPreview.PerformClick()
        Assert.Equal(1, Pages)
        Dim Pdfs = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Files already in the folder are noted, so only the print's new PDF is taken.
        Dim Old = If(Directory.Exists(Pdfs), Directory.GetFiles(Pdfs), {})
        Answer = Sub(D) D.AcceptButton.PerformClick()
        F.cmdParaPrint.PerformClick()
        Dim Pdf As String = Nothing
        ' Polls every half second, up to 30 seconds, for the new file.
        For I = 1 To 60
            If Directory.Exists(Pdfs) Then Pdf = Directory.GetFiles(Pdfs).Except(Old).FirstOrDefault()
            If Pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Threading.Thread.Sleep(1000)
        ' With -layout, label and value stay on one line, which the pattern with one or more
        ' spaces matches.
        Dim Text = Process.Start(New ProcessStartInfo("pdftotext", $"-layout ""{Pdf}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        Assert.Matches("PI code +23A5", Text)
        Assert.Contains(Bank, Text)
        F.Close()
    End Sub

    <Fact> Sub PortDialogsChooseThePort()
        Dim F = Start()
        Dim Com2 = Path.GetFullPath("COM2")
        ' A port opens only if its file already exists, so an empty COM2 is made.
        File.WriteAllBytes(Com2, {})
        Answer = Sub(D)
                     Dim P = DirectCast(D, frmDialogBoxPort)
                     P.optCOM2.Checked = True
                     P.btnOK.PerformClick()
                 End Sub
        F.mnuPortNum.PerformClick()
        Assert.Equal("COM2", COMSTRING)
        Sent()
        F.btnNormal.PerformClick()
        Assert.Empty(Sent())
        ' The send went to COM2 alone: 421 bytes there, none on COM1.
        Assert.Equal(421, File.ReadAllBytes(Com2).Length)
        Answer = Sub(D)
                     ' The same answer closes any other modal window, such as the error box a
                     ' failed send shows.
                     If TypeOf D Is frmPortCustom Then DirectCast(D, frmPortCustom).nudPort.Value = 7 : DirectCast(D, frmPortCustom).btnOK.PerformClick() Else D.Close()
                 End Sub
        F.mnuUSBNum.PerformClick()
        Assert.Equal("COM7", COMSTRING)
        ' No COM7 file exists, so opening fails, an error box appears and neither file gets a
        ' byte.
        F.btnNormal.PerformClick()
        Assert.Contains("Error RS 232", Message(Seen.Last))
        Assert.Empty(Sent())
        Assert.Equal(421, File.ReadAllBytes(Com2).Length)
        F.Close()
    End Sub

    <Fact> Sub SetRDSParametersUnlocksTheFields()
        Dim F = Start()
        Dim Fields = {F.txtPICode, F.txtPTY, F.txtTP, F.txtPscode, F.txtPS2, F.txtTrafficPS, F.txtWeatherPS,
                      F.txtAF1, F.txtAF2, F.txtAF3, F.txtAF4, F.txtAF5, F.txtAF6, F.txtAF7}
        ' After a start with settings these fields stay read-only until the menu item unlocks
        ' them.
        Assert.All(Fields, Sub(T) Assert.True(T.ReadOnly))
        F.mnuSetRDSParam.PerformClick()
        Assert.All(Fields, Sub(T) Assert.False(T.ReadOnly))
        Assert.True(F.chkPSAlternate.Enabled)
        Assert.True(F.btnSEND.Visible)
        F.Close()
    End Sub

    <Fact> Sub TransparencyAndAbout()
        Dim F = Start()
        F.mnuTransparent.PerformClick()
        Assert.Equal(0.7, F.Opacity, 2)
        F.mnuSolid.PerformClick()
        Assert.Equal(1.0, F.Opacity, 2)
        F.mnuAbout.PerformClick()
        Assert.IsType(Of frmAbout)(Seen.Last)
        F.Close()
    End Sub

End Class
