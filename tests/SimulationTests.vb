'What a user can do, in the simulation mode: no serial port, replies typed into Sim-Receive.
Public Class SimulationTests

    'Pins auslesen with the reply typed into Sim-Receive; waits until the job has changed the pins from ticked.
    Private Sub ReadPinsWithSimReply(ByVal typed As String, ByVal ticked As Boolean)
        SetPins(ticked)
        Ui(Sub() F.T_SimRcv.Clear())
        Click(F.B_LesPins)
        Assert.Equal("Es werden 2Bytes Empfang erwartet. Bytes über Sim-Receive senden!", Message())
        WaitUntil(Function() F.T_SimRcv.Text = "00,00")
        Ui(Sub() F.T_SimRcv.Text = typed)
        Click(F.B_SimRcv)
        WaitUntil(Function() PinsTicked().Contains(Not ticked))
    End Sub

    <Fact>
    Public Sub StartsInSimulationModeAndAsksForTheReply()
        Assert.Equal("CAN-FD Sniffer - Simulationsmodus", Ui(Function() F.Text))
        Assert.True(Ui(Function() F.T_SimRcv.Visible And F.B_SimRcv.Visible And F.L_SimRcv.Visible))
        ReadPinsWithSimReply("00,00", True)
        Assert.DoesNotContain(True, PinsTicked())
    End Sub

    <Fact>
    Public Sub SimReceiveGivesTheTypedBytesAsTheReply()
        ReadPinsWithSimReply("05,8A", False)
        Assert.Equal({True, False, False, True, False, True, False, True, False, False, False, True}, PinsTicked())
    End Sub

    <Fact>
    Public Sub SimReceiveDropsNonHexKeepsTwoDigitsAndSkipsEmptyParts()
        Ui(Sub()
               F.Ch_RxProt.Checked = True
               F.T_RX.Clear()
           End Sub)
        ReadPinsWithSimReply("0x1F,,1A3,zz", False)
        Assert.Equal("1F,A3,", Ui(Function() F.T_RX.Text))
        Assert.Equal({True, True, True, True, True, True, False, False, False, True, False, True}, PinsTicked())
        Ui(Sub() F.Ch_RxProt.Checked = False)
    End Sub
End Class
