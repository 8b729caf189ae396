'Job 21, in a run of its own since it ends the form that the other tests share.
Public Class ClosingTests

    <Fact>
    Public Sub Job21_ClosingTheWindowClosesThePortAndEndsTheProgram()
        Dim port As MSCommLib.MSComm = Field(Of MSCommLib.MSComm)("_MSComm1")
        Assert.True(port.PortOpen)
        Ui(Sub() F.Close())
        Assert.True(UiThread.Join(10000), "the program did not end")
        Assert.False(port.PortOpen)
    End Sub
End Class
