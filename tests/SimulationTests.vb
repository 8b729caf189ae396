'Jobs of shared/JOBS.md in the simulation mode: no serial port, replies typed into Sim-Receive.
Public Class SimulationTests

    Private Sub ReadPinsWithSimReply(ByVal reply As String)
        Click(F.B_LesPins)
        Assert.Equal("Es werden 2Bytes Empfang erwartet. Bytes über Sim-Receive senden!", Message())
        WaitUntil(Function() F.T_SimRcv.Text = "00,00")
        Ui(Sub() F.T_SimRcv.Text = reply)
        Click(F.B_SimRcv)
    End Sub

    <Fact>
    Public Sub Job02_StartsInSimulationModeAndAsksForTheReply()
        Assert.Equal("CAN-FD Sniffer - Simulationsmodus", Ui(Function() F.Text))
        Assert.True(Ui(Function() F.T_SimRcv.Visible And F.B_SimRcv.Visible And F.L_SimRcv.Visible))
        SetPins(True)
        ReadPinsWithSimReply("00,00")
        WaitUntil(Function() Not PinsTicked().Contains(True))
    End Sub

    <Fact>
    Public Sub Job03_SimReceiveGivesTheTypedBytesAsTheReply()
        SetPins(False)
        ReadPinsWithSimReply("05,8A")
        WaitUntil(Function() PinsTicked().Contains(True))
        Assert.Equal({True, False, True, False, False, True, False, True, False, False, False, True}, PinsTicked())
    End Sub

    <Fact>
    Public Sub Job03_SimReceiveDropsNonHexKeepsTwoDigitsAndSkipsEmptyParts()
        Ui(Sub()
               F.Ch_RxProt.Checked = True
               F.T_RX.Clear()
           End Sub)
        SetPins(False)
        ReadPinsWithSimReply("0x1F,,1A3,zz")
        WaitUntil(Function() PinsTicked().Contains(True))
        Assert.Equal("1F,A3,", Ui(Function() F.T_RX.Text))
        Assert.Equal({True, True, True, True, True, True, False, False, False, True, False, True}, PinsTicked())
        Ui(Sub() F.Ch_RxProt.Checked = False)
    End Sub
End Class
