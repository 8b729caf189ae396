'Closing the window, in a run of its own since it ends the form that the other tests share.
Public Class ClosingTests

    <Fact>
    Public Sub ClosingTheWindowClosesThePortAndEndsTheProgram()
        Dim port As MSCommLib.MSComm = Field(Of MSCommLib.MSComm)("_MSComm1")
        Assert.True(port.PortOpen)
        'neither a trace that was stopped nor one still waiting for frames keeps the program alive
        For Each button In {F.Tab1_BTrace, F.Tab1_BTrace, F.Tab2_BTrace}
            Threading.Thread.Sleep(300) 'as a user, who can't click before the last job waits
            Click(button)
            Sent(2)
        Next
        Threading.Thread.Sleep(300)
        Ui(Sub() F.Close())
        Assert.True(UiThread.Join(10000), "the program did not end")
        Assert.False(port.PortOpen)
    End Sub
End Class
