'What a user can do, in the adapter mode: the adapter is played on /tmp/canfd-adapter.
Public Class AdapterTests

    'Pins auslesen with the adapter's reply, in one or more pieces; waits until the job has set the pins.
    Private Sub ReadPins(ByVal ParamArray pieces As String())
        ' Unticks every pin first, so the wait below for a ticked pin can only end once the job
        ' has applied a reply that sets at least one bit.
        SetPins(False)
        Click(F.B_LesPins)
        ' Main sends the pin read as "A" and a zero byte, which is 41 00 in hex.
        Assert.Equal("41 00", Sent(2))
        Reply(pieces(0))
        For Each piece In pieces.Skip(1)
            ' The 300 ms gap makes the reply come in separate pieces, and WaitForUARTReturn keeps
            ' waiting until both bytes are buffered, within its 2 second limit.
            Threading.Thread.Sleep(300)
            Reply(piece)
        Next
        WaitUntil(Function() PinsTicked().Contains(True))
    End Sub

    'A trace frame of 16 bytes for an ID, a DLC and data bytes 1 to 8.
    Private Function Frame(ByVal id As Integer, ByVal dlc As Integer, ByVal data As String) As String
        ' Byte 3 carries only bit 11 of the ID, as 20, byte 1 carries bits 8 to 10 and byte 0 bits
        ' 0 to 7, so id &H923 starts "23 01 00 20".
        Dim b4 As String = If((id And &H800) <> 0, "20", "00")
        ' Byte 4 is the DLC and bytes 5 to 7 are zero; the data is padded with zero bytes and cut
        ' to 23 characters, exactly eight bytes, so Frame(&H20, 1, "10") ends "01 00 00 00 10" and
        ' then seven "00".
        Return (id And &HFF).ToString("X2") & " " & ((id >> 8) And 7).ToString("X2") & " 00 " & b4 & " " & dlc.ToString("X2") &
            " 00 00 00 " & (data & " 00 00 00 00 00 00 00 00").Trim().Substring(0, 23)
    End Function

    'The colours of a plot's column, x from the right.
    Private Function Column(ByVal pb As PictureBox, ByVal x As Integer) As Integer()
        ' x counts from the right edge, so x = 1 reads the rightmost column and x = 2 the one
        ' before it.
        Return Ui(Function() Enumerable.Range(0, pb.Image.Height).Select(Function(y) CType(pb.Image, Bitmap).GetPixel(pb.Image.Width - x, y).ToArgb()).ToArray())
    End Function

    Private Sub TraceId(ByVal id As Integer)
        Ui(Sub() F.Tab1_NID.Value = id)
        Click(F.Tab1_BIDchange)
        ' The ID goes out as its high byte and then its low byte, e.g. &H20 gives "00 20" and
        ' &H923 gives "09 23".
        Assert.Equal((id \ 256).ToString("X2") & " " & (id Mod 256).ToString("X2"), Sent(2))
    End Sub

    Private Sub StartTrace(ByVal button As Button)
        Click(button)
        Assert.Equal("10 00", Sent(2))
        ' Frames must wait for "Stop Trace", because WaitForUARTReturn waits for a job only while
        ' its button text starts with "Stop".
        WaitUntil(Function() button.Text = "Stop Trace")
    End Sub

    Private Sub EndTraceByKey(ByVal button As Button)
        ' An all-zero frame, ID 0 with DLC 0, ends the trace as the adapter's key does.
        Reply(Frame(0, 0, ""))
        Assert.Equal("Am Gerät wurde die Taste gedrückt - Tracing-Modus wurde beendet", Message())
        WaitUntil(Function() button.Text = "Start Trace")
    End Sub

    <Fact>
    Public Sub StartsConnectedToTheOnlyPort()
        ' The title holds the first port name; Val(Mid("/dev/ttyS0", 4)) is 0, so CommPort is 0
        ' and the stub can reach the adapter only through MSCOMM_PORT instead of "COM0".
        Assert.Equal("CAN-FD Sniffer - an /dev/ttyS0", Ui(Function() F.Text))
        Assert.False(Ui(Function() F.T_SimRcv.Visible Or F.B_SimRcv.Visible Or F.L_SimRcv.Visible))
    End Sub

    <Fact>
    Public Sub BytesFromThePortReachTheWaitingJobEvenInPieces()
        ' 0A sets bits 1 and 3 of the first byte and 75 sets bits 0, 2, 4, 5 and 6 of the second,
        ' which gives these seven ticks among the twelve pin boxes.
        ReadPins("0A", "75")
        Assert.Equal({False, True, True, False, True, False, True, False, True, True, True, False}, PinsTicked())
    End Sub

    <Fact>
    Public Sub LogsShowWhatWasSentAndReceivedAndClearEmptiesThem()
        Ui(Sub()
               F.Ch_TxProt.Checked = True
               F.Ch_RxProt.Checked = True
           End Sub)
        Click(F.B_TXclear)
        Click(F.B_RXclear)
        ReadPins("05 8A")
        ' OnComm logs received bytes without a line break, while UARTSend ends each sent string
        ' with vbNewLine.
        Assert.Equal("05,8A,", Ui(Function() F.T_RX.Text))
        Assert.Equal("41,00," & vbNewLine, Ui(Function() F.T_TX.Text))
        Click(F.B_TXclear)
        Click(F.B_RXclear)
        WaitUntil(Function() F.T_TX.Text = "" And F.T_RX.Text = "")
        Ui(Sub()
               F.Ch_TxProt.Checked = False
               ' The logs are switched off again because the trace tests compare T_RX with their
               ' "Falsche ID!" line alone, which logged frame bytes would spoil.
               F.Ch_RxProt.Checked = False
           End Sub)
    End Sub

    <Fact>
    Public Sub ReadPinsTicksThePinsOfTheReply()
        ReadPins("05 8A")
        ' 05 sets bits 0 and 2 of the first byte and 8A sets bits 1, 3 and 7 of the second, five
        ' ticks in all.
        Assert.Equal({True, False, False, True, False, True, False, True, False, False, False, True}, PinsTicked())
    End Sub

    <Fact>
    Public Sub ReadPinsWithoutAReplyEndsWithAMessage()
        ' Every pin is ticked first, so only the missing reply, padded to two zero bytes by
        ' WaitForUARTReturn, can untick them all.
        SetPins(True)
        Click(F.B_LesPins)
        Assert.Equal("41 00", Sent(2))
        Assert.Equal("Keine Antwort vom Gerät - fehlende Bytes gelten als 00", Message())
        WaitUntil(Function() Not PinsTicked().Contains(True))
    End Sub

    <Fact>
    Public Sub WritePinsSendsSelPlusAndTheLeds()
        Ui(Sub()
               F.Ch_Rselplus.Checked = False
               F.Ch_Rledr.Checked = True
               F.Ch_Rledg.Checked = True
           End Sub)
        Click(F.B_SetPins)
        ' "@" is 40 in hex; LedR and LedG give 2 Or 4 = 6, and SelPl alone gives 1.
        Assert.Equal("40 06", Sent(2))
        Ui(Sub()
               F.Ch_Rselplus.Checked = True
               F.Ch_Rledr.Checked = False
               F.Ch_Rledg.Checked = False
           End Sub)
        Click(F.B_SetPins)
        Assert.Equal("40 01", Sent(2))
    End Sub

    Private Sub ReadMcp(ByVal address As Integer, ByVal count As Integer)
        Ui(Sub()
               F.N_Add.Value = address
               F.N_Anz.Value = count
           End Sub)
        Click(F.B_read)
    End Sub

    <Fact>
    Public Sub ReadMcpReadsOneByteAnAddress()
        ReadMcp(&HFF, 2)
        ' A single read sends 30 plus the address's high byte, then its low byte, and waits for
        ' one byte; FF is followed by 100, so the second command is 31 00.
        Assert.Equal("30 FF", Sent(2))
        Reply("AB")
        Assert.Equal("31 00", Sent(2))
        Reply("CD")
        WaitUntil(Function() F.T_read.Text = "0FF: AB" & vbCrLf & "100: CD" & vbCrLf)
    End Sub

    <Fact>
    Public Sub ReadMcpReadsBlocksOf4From400ToBFFOnly()
        ReadMcp(&H400, 2)
        ' From 400 on, one command reads a block of 4 bytes and the next block starts 4 higher, so
        ' a count of 2 yields eight addresses, 400 to 407.
        Assert.Equal("34 00", Sent(2))
        Reply("01 02 03 04")
        Assert.Equal("34 04", Sent(2))
        Reply("05 06 07 08")
        WaitUntil(Function() F.T_read.Text.EndsWith("407: 08" & vbCrLf))
        Assert.Equal("400: 01|401: 02|402: 03|403: 04|404: 05|405: 06|406: 07|407: 08|", Ui(Function() F.T_read.Text.Replace(vbCrLf, "|")))
        ' 3FF and C00 lie just outside that range and are read as single bytes, with commands 33
        ' FF and 3C 00.
        For Each address In {&H3FF, &HC00}
            ReadMcp(address, 1)
            Assert.Equal((&H30 + address \ 256).ToString("X2") & " " & (address Mod 256).ToString("X2"), Sent(2))
            Reply("5A")
            WaitUntil(Function() F.T_read.Text = address.ToString("X3") & ": 5A" & vbCrLf)
        Next
    End Sub

    <Fact>
    Public Sub WriteMcpWritesEachLineToTheNextAddress()
        Ui(Sub()
               F.N_Add.Value = &HFE
               ' The empty line is skipped without using an address, "0x22" keeps its hex digits
               ' 22 and "133" keeps its last two, 33.
               F.T_write.Text = "11" & vbCrLf & vbCrLf & "0x22" & vbCrLf & "133"
           End Sub)
        Click(F.B_write)
        ' Each line goes out as 20 plus the high byte, the low byte and the value; after FF the
        ' address moves on to 100, giving 21 00.
        Assert.Equal("20 FE 11 20 FF 22 21 00 33", Sent(9))
    End Sub

    <Fact>
    Public Sub WriteMcpWritesEveryWholeBlockOf4From400ToBFF()
        Ui(Sub()
               F.N_Add.Value = &H400
               F.T_write.Text = "11" & vbCrLf & "22" & vbCrLf & "33" & vbCrLf & "44" & vbCrLf & "55" & vbCrLf & "66" & vbCrLf & "77" & vbCrLf & "88"
           End Sub)
        Click(F.B_write)
        ' In the block range the write command is 24, the low address byte and four values, so
        ' eight lines make two blocks at 400 and 404.
        Assert.Equal("24 00 11 22 33 44 24 04 55 66 77 88", Sent(12))
        Assert.Equal("", SentAfter())
    End Sub

    <Fact>
    Public Sub ResetMcpSends0000()
        Click(F.B_reset)
        Assert.Equal("00 00", Sent(2))
    End Sub

    <Fact>
    Public Sub ReadBaudRatesShowsBothRates()
        Click(F.Tab0_Breadbaud)
        ' The eight registers 004 to 00B are read one at a time with the single read command, and
        ' each reply goes out before the next command is checked.
        Dim registers As String() = "1F 1F 7E 00 00 07 1E 00".Split(" "c)
        For i As Integer = 0 To 7
            Assert.Equal("30 " & (4 + i).ToString("X2"), Sent(2))
            Reply(registers(i))
        Next
        Assert.Equal("Base-Baudrate = 250kbps" & vbCrLf & "FD-Baudrate = 1000kbps", Message())
    End Sub

    <Fact>
    Public Sub SetBaudRatesSendsTheChosenRatesOr250And1000()
        Ui(Sub()
               F.Tab0_Cbsbaud.SelectedItem = "500"
               F.Tab0_Cfdbaud.SelectedItem = "5000"
           End Sub)
        Click(F.Tab0_Bsetbaud)
        ' A set command is 01 followed by seven register bytes, here those for 500 and 5000.
        Assert.Equal("01 0F 0F 3E 00 00 1E 08", Sent(8))
        Ui(Sub()
               F.Tab0_Cbsbaud.SelectedIndex = -1
               F.Tab0_Cfdbaud.SelectedIndex = -1
               F.Tab0_Cbsbaud.Text = ""
               ' Clearing both the selection and the text leaves no rate, so each box brings its
               ' own message and falls back to 250 or 1000.
               F.Tab0_Cfdbaud.Text = ""
           End Sub)
        Click(F.Tab0_Bsetbaud)
        Assert.Equal("Undefinierte Base-Baudrate. Wert wird auf 250kbps gesetzt.", Message())
        Assert.Equal("Undefinierte FD-Baudrate. Wert wird auf 1000kbps gesetzt.", Message())
        Assert.Equal("01 1F 1F 7E 00 00 7E 21", Sent(8))
    End Sub

    <Fact>
    Public Sub FixBaudRatesSends0200()
        Click(F.Tab0_Bfixbaud)
        Assert.Equal("02 00", Sent(2))
    End Sub

    <Fact>
    Public Sub TraceSidShowsFramesOfTheTracedIdUntilTheKey()
        TraceId(&H20)
        ' The alarm is reset first so that no box starts red from an earlier test.
        Click(F.Tab1_BAlarmReset)
        ' Box 0 shows the DLC and boxes 1 to 8 show data bytes 1 to 8.
        Dim tb As TextBox() = Field(Of TextBox())("Tab1_TB").Take(9).ToArray()
        Dim pb As PictureBox() = Field(Of PictureBox())("Tab1_PB")
        StartTrace(F.Tab1_BTrace)
        Reply(Frame(&H20, 8, "01 02 03 04 05 06 07 08"))
        WaitUntil(Function() tb(8).Text = "08")
        Assert.Equal("8 01 02 03 04 05 06 07 08", Ui(Function() String.Join(" ", tb.Select(Function(t) t.Text))))
        Assert.Contains(Column(pb(8), 1), Function(c) c <> 0)
        Reply(Frame(&H20, 8, "01 02 FF 04 05 06 07 08"))
        WaitUntil(Function() tb(3).Text = "FF")
        ' Only data byte 3 changed, from 03 to FF, so only its box turns red.
        Assert.Equal({False, False, False, True, False, False, False, False, False}, Ui(Function() tb.Select(Function(t) t.BackColor = Color.Red).ToArray()))
        Ui(Sub() F.T_RX.Clear())
        Reply(Frame(&H123, 8, "01"))
        WaitUntil(Function() F.T_RX.Text = "Falsche ID!123" & vbCrLf)
        ' A frame with another ID is only reported in T_RX and leaves the boxes as they were.
        Assert.Equal("FF", Ui(Function() tb(3).Text))
        EndTraceByKey(F.Tab1_BTrace)
    End Sub

    <Fact>
    Public Sub StopTraceSends2000()
        StartTrace(F.Tab1_BTrace)
        Threading.Thread.Sleep(300) 'as a user, who can't click before the trace waits for frames
        ' Clicking while the trace waits sends the stop command 20 00.
        Click(F.Tab1_BTrace)
        Assert.Equal("20 00", Sent(2))
        WaitUntil(Function() F.Tab1_BTrace.Text = "Start Trace")
        Threading.Thread.Sleep(300) 'Stop Trace empties the input 100 ms after it sent 20 00
    End Sub

    <Fact>
    Public Sub TraceTakesBit11OfTheIdFromByte4()
        TraceId(&H923)
        StartTrace(F.Tab1_BTrace)
        Ui(Sub() F.T_RX.Clear())
        ' Byte 1 is F9, but only its low three bits count, giving 1, and the 20 in byte 3 supplies
        ' bit 11, so the ID is 923 and the frame is shown with DLC 3.
        Reply("23 F9 00 20 03 00 00 00 00 00 00 00 00 00 00 00")
        WaitUntil(Function() Field(Of TextBox())("Tab1_TB")(0).Text = "3")
        ' Byte 3 is DF, every bit but 20, so bit 11 is clear and the ID reads as 123, the wrong
        ' ID.
        Reply("23 01 00 DF 05 00 00 00 00 00 00 00 00 00 00 00")
        WaitUntil(Function() F.T_RX.Text = "Falsche ID!123" & vbCrLf)
        EndTraceByKey(F.Tab1_BTrace)
    End Sub

    <Fact>
    Public Sub ChangeIdSendsItAndBothTracesFollow()
        Ui(Sub() F.Tab1_NID.Value = &H123)
        Click(F.Tab1_BIDchange)
        Assert.Equal("01 23", Sent(2))
        ' Changing the ID on either tab updates both labels, written with three hex digits.
        WaitUntil(Function() F.Tab1_LCANID.Text = "CAN-ID: 123" And F.Tab2_LCANID.Text = "CAN-ID: 123")
        Ui(Sub() F.Tab2_NID.Value = &HA5)
        Click(F.Tab2_BIDchange)
        Assert.Equal("00 A5", Sent(2))
        WaitUntil(Function() F.Tab1_LCANID.Text = "CAN-ID: 0A5" And F.Tab2_LCANID.Text = "CAN-ID: 0A5")
        StartTrace(F.Tab1_BTrace)
        ' The tab 1 trace follows the ID that was set on tab 2.
        Reply(Frame(&HA5, 6, ""))
        WaitUntil(Function() Field(Of TextBox())("Tab1_TB")(0).Text = "6")
        EndTraceByKey(F.Tab1_BTrace)
    End Sub

    <Fact>
    Public Sub ClearAlarmResetAndMarker()
        TraceId(&H20)
        Dim tb As TextBox() = Field(Of TextBox())("Tab1_TB").Take(9).ToArray()
        Dim pb As PictureBox() = Field(Of PictureBox())("Tab1_PB")
        Click(F.Tab1_BMarkerSet)
        StartTrace(F.Tab1_BTrace)
        Reply(Frame(&H20, 1, "10"))
        WaitUntil(Function() tb(1).Text = "10")
        Reply(Frame(&H20, 1, "20"))
        WaitUntil(Function() tb(1).Text = "20")
        ' After the second frame the first frame's column has moved one to the left, to x = 2, and
        ' its top pixel is red from the marker, while the new column at x = 1 is not.
        Assert.Equal(Color.Red.ToArgb(), Column(pb(1), 2)(0))
        Assert.NotEqual(Color.Red.ToArgb(), Column(pb(1), 1)(0))
        Assert.Equal(Color.Red, Ui(Function() tb(1).BackColor))
        Click(F.Tab1_BAlarmReset)
        WaitUntil(Function() tb(1).BackColor = Color.White)
        Click(F.Tab1_BClear)
        ' Clear empties the plot, so the formerly red pixel reads as ARGB 0.
        WaitUntil(Function() CType(pb(1).Image, Bitmap).GetPixel(pb(1).Image.Width - 2, 0).ToArgb() = 0)
        EndTraceByKey(F.Tab1_BTrace)

        Click(F.Tab2_BClear)
        StartTrace(F.Tab2_BTrace)
        Reply(Frame(&H20, 1, "00"))
        WaitUntil(Function() F.Tab2_TWert.Text = "0")
        Click(F.Tab2_BMarkerSet)
        Reply(Frame(&H20, 1, "10"))
        WaitUntil(Function() F.Tab2_TWert.Text = "1")
        ' The newest value comes first, in hex and in decimal, and the star marks the value that
        ' came after the marker was set.
        Assert.Equal("*h1 : d1|h0 : d0|", Ui(Function() F.Tab2_TProt.Text.Replace(vbCrLf, "|")))
        Assert.Equal(Color.Red.ToArgb(), Column(F.Tab2_PB, 1)(0))
        Assert.Equal(Color.Red, Ui(Function() F.Tab2_TWert.BackColor))
        Click(F.Tab2_BAlarmReset)
        WaitUntil(Function() F.Tab2_TWert.BackColor = Color.White)
        EndTraceByKey(F.Tab2_BTrace)
    End Sub

    <Fact>
    Public Sub TraceBitSequenceShowsTheValueOfTheNamedBits()
        Ui(Sub() F.Tab2_NID.Value = &H20)
        Click(F.Tab2_BIDchange)
        Assert.Equal("00 20", Sent(2))
        Click(F.Tab2_BClear)
        Click(F.Tab2_BAlarmReset)
        StartTrace(F.Tab2_BTrace)
        Reply(Frame(&H20, 2, "5A 03"))
        WaitUntil(Function() F.Tab2_TWert.Text = "53")
        Assert.Equal("h35 : d53" & vbCrLf, Ui(Function() F.Tab2_TProt.Text))
        Assert.Contains(Column(F.Tab2_PB, 1), Function(c) c <> 0)
        ' The first value raises no alarm; the next one, 255, differs and turns the box red.
        Assert.NotEqual(Color.Red, Ui(Function() F.Tab2_TWert.BackColor))
        Reply(Frame(&H20, 2, "F0 0F"))
        WaitUntil(Function() F.Tab2_TWert.Text = "255")
        Assert.True(Ui(Function() F.Tab2_TProt.Text.StartsWith("hFF : d255" & vbCrLf & "h35 : d53")))
        Assert.Equal(Color.Red, Ui(Function() F.Tab2_TWert.BackColor))
        Ui(Sub() F.T_RX.Clear())
        Reply(Frame(&H21, 2, "5A 03"))
        ' T_RX names the wrong ID with three hex digits, 021.
        WaitUntil(Function() F.T_RX.Text = "Falsche ID!021" & vbCrLf)
        EndTraceByKey(F.Tab2_BTrace)
    End Sub

    <Fact>
    Public Sub RecordAllCountsEachHeaderUntilThreeZeroBytes()
        Click(F.Tab3_BClear)
        Click(F.Tab3_BStartStop)
        WaitUntil(Function() F.Tab3_BStartStop.Text = "Stop Protokoll")
        ' Two identical 88 41 23 headers make one row with count 2, while 88 01 23, with the same
        ' ID 123, gets a row of its own; the three closing zero bytes bring the key message and
        ' end recording.
        Reply("88 41 23 F5 02 34 88 41 23 01 02 03 04 88 01 23 00 00 00")
        Assert.Equal("Am Gerät wurde die Taste gedrückt - Record-Modus wurde beendet", Message())
        WaitUntil(Function() F.Tab3_BStartStop.Text = "Start Protokoll")
        Dim rows As String = Ui(Function() String.Join("|", F.Tab3_List.Rows.Cast(Of DataGridViewRow).Select(
            Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value))))))
        ' Rows keep the order in which their headers first came.
        Assert.Equal("2 123 1 0 0 0 8|1 234 0 1 1 1 5|1 123 0 0 0 0 8", rows)
        Click(F.Tab3_BClear)
        WaitUntil(Function() F.Tab3_List.Rows.Count = 0)
    End Sub

    <Fact>
    Public Sub SendMessageSendsTheHeaderThenTheDataFieldsAsked()
        Dim nd As NumericUpDown() = Field(Of NumericUpDown())("Tab4_ND")
        Ui(Sub()
               F.Tab4_RBaseID.Checked = True
               F.Tab4_RDatFrm.Checked = True
               F.Tab4_RCAN20.Checked = True
               F.Tab4_Nid.Value = &H123
               F.Tab4_Ndlc.Value = 3
               nd(0).Value = &HAA
               nd(1).Value = &HBB
               nd(2).Value = &HCC
           End Sub)
        Click(F.Tab4_BTmit)
        ' The header holds the ID's low byte, its bits 8 to 10, a zero byte, the bit 11 byte and
        ' the DLC, padded with zero bytes to eight.
        Assert.Equal("23 01 00 00 03 00 00 00", Sent(8))
        Reply("02")
        ' Although the DLC is 3 and three values are set, only the two bytes that the reply 02
        ' asks for are sent.
        Assert.Equal("AA BB", Sent(2))
        Click(F.Tab4_BTmit)
        Assert.Equal("23 01 00 00 03 00 00 00", Sent(8))
        Reply("41")
        ' After the reply 41 no data byte follows the header.
        Assert.Equal("", SentAfter())
    End Sub

    <Fact>
    Public Sub SendMessageSetsIdBit11TheExtendedIdAndTheFlags()
        Ui(Sub()
               F.Tab4_RBaseID.Checked = True
               F.Tab4_RRemFrm.Checked = True
               F.Tab4_RCANFD.Checked = True
               F.Tab4_Nid.Value = &H9A5
               F.Tab4_Ndlc.Value = 3
           End Sub)
        Click(F.Tab4_BTmit)
        ' &H9A5 has bit 11 set, so byte 3 is 20 and byte 1 holds 9 And 7 = 1; E3 carries DLC 3 in
        ' its low bits and the remote and CAN FD choices in its upper bits.
        Assert.Equal("A5 01 00 20 E3 00 00 00", Sent(8))
        Reply("01")
        Sent(1) 'the first job has ended once it sent the one data byte asked for
        Ui(Sub()
               F.Tab4_RExtID.Checked = True
               F.Tab4_Nid.Value = &H18FEF100
           End Sub)
        Click(F.Tab4_BTmit)
        ' With the extended ID the DLC byte becomes F3, one bit more than E3 above.
        Assert.Equal("3F 06 88 17 F3 00 00 00", Sent(8))
        Reply("00")
        Assert.Equal("", SentAfter())
    End Sub

    Private Function Shown() As Integer
        Dim nd As NumericUpDown() = Field(Of NumericUpDown())("Tab4_ND")
        Dim ld As Label() = Field(Of Label())("Tab4_LD")
        ' Every visible data field needs a visible label, so both counts must match.
        Dim fields As Integer = Ui(Function() nd.Count(Function(n) n IsNot Nothing AndAlso n.Visible))
        Assert.Equal(fields, Ui(Function() ld.Count(Function(l) l IsNot Nothing AndAlso l.Visible)))
        Return fields
    End Function

    <Fact>
    Public Sub SendMessageFormShowsTheFieldsAndIdRangeChosen()
        Ui(Sub()
               F.TabControl.SelectedTab = F.TabTmit
               F.Tab4_RCAN20.Checked = True
               F.Tab4_RDatFrm.Checked = True
               F.Tab4_Ndlc.Value = 5
           End Sub)
        Assert.Equal(5, Shown())
        Ui(Sub() F.Tab4_RRemFrm.Checked = True)
        ' A remote frame shows no data fields, whatever the DLC.
        Assert.Equal(0, Shown())
        Ui(Sub() F.Tab4_RDatFrm.Checked = True)
        Assert.Equal(5, Shown())
        Ui(Sub() F.Tab4_RExtID.Checked = True)
        Ui(Sub() F.Tab4_Nid.Value = &H1FFFFFFF)
        Assert.Equal(&H1FFFFFFF, Ui(Function() F.Tab4_Nid.Maximum))
        Ui(Sub() F.Tab4_RBaseID.Checked = True)
        ' Going back to a base ID clamps the value to FFF, the 11 ID bits plus bit 11, which the
        ' header carries in byte 3.
        Assert.Equal(&HFFF, Ui(Function() F.Tab4_Nid.Value))
    End Sub

    <Fact>
    Public Sub DlcCodesGiveTheDataFieldsOfCan20AndCanFd()
        Ui(Sub()
               F.TabControl.SelectedTab = F.TabTmit
               F.Tab4_RDatFrm.Checked = True
           End Sub)
        Dim fields As New List(Of Integer)
        For Each fd In {False, True}
            Ui(Sub() F.Tab4_RCANFD.Checked = fd)
            Ui(Sub() F.Tab4_RCAN20.Checked = Not fd)
            For Each dlc In Enumerable.Range(0, 16)
                Ui(Sub() F.Tab4_Ndlc.Value = dlc)
                fields.Add(Shown())
            Next
        Next
        ' CAN 2.0 keeps 8 bytes for DLC 9 to 15, while CAN FD uses 12, 16, 20, 24, 32, 48 and 64
        ' bytes for those codes.
        Assert.Equal({0, 1, 2, 3, 4, 5, 6, 7, 8, 8, 8, 8, 8, 8, 8, 8,
                      0, 1, 2, 3, 4, 5, 6, 7, 8, 12, 16, 20, 24, 32, 48, 64}, fields)
    End Sub
End Class
