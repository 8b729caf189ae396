Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'Runs one Main form for the whole test run on a thread of its own, as the program runs it, and
'plays the adapter through the other end of the stand-in line that stubs/start.sh makes.
Module Host
    Private form As Main
    Public UiThread As Thread
    Private toProgram As FileStream
    Private ReadOnly fromProgram As New BlockingCollection(Of Byte)

    Public ReadOnly Property F As Main
        Get
            If form Is Nothing Then
                Dim shown As New ManualResetEvent(False)
                Dim t As New Thread(Sub()
                                        Dim m As New Main
                                        AddHandler m.Shown, Sub() shown.Set()
                                        form = m
                                        Application.Run(m)
                                    End Sub)
                t.IsBackground = True
                t.SetApartmentState(ApartmentState.STA)
                t.Start()
                UiThread = t
                Assert.True(shown.WaitOne(30000), "the form did not show")
            End If
            Return form
        End Get
    End Property

    Public Sub Ui(ByVal action As Action)
        F.Invoke(action)
    End Sub

    Public Function Ui(Of T)(ByVal fn As Func(Of T)) As T
        Return CType(F.Invoke(fn), T)
    End Function

    'Clicks as a user does: its tab page first, then the button; the click runs on while the test goes on.
    Public Sub Click(ByVal b As Button)
        F.BeginInvoke(Sub()
                          Dim p As Control = b.Parent
                          While p IsNot Nothing AndAlso TypeOf p IsNot TabPage
                              p = p.Parent
                          End While
                          If p IsNot Nothing Then F.TabControl.SelectedTab = CType(p, TabPage)
                          b.PerformClick()
                      End Sub)
    End Sub

    'The pins of "Pins auslesen": MCP-SOF, -INT, -INT0, -INT1, SelPlus, LEDrot, LEDgruen, Taste, Sel1, Sel2, Sel4, Sel8.
    Private Function Pins() As CheckBox()
        Return {F.Ch_Rsof, F.Ch_Rint, F.Ch_Rint0, F.Ch_Rint1, F.Ch_Rselplus, F.Ch_Rledr, F.Ch_Rledg, F.Ch_Rbut, F.Ch_Rsel1, F.Ch_Rsel2, F.Ch_Rsel4, F.Ch_Rsel8}
    End Function

    Public Function PinsTicked() As Boolean()
        Return Ui(Function() Pins().Select(Function(c) c.Checked).ToArray())
    End Function

    'Ticks or unticks all pins, so that a test sees when "Pins auslesen" has set them.
    Public Sub SetPins(ByVal ticked As Boolean)
        Ui(Sub() Array.ForEach(Pins(), Sub(c) c.Checked = ticked))
    End Sub

    Public Function Field(Of T)(ByVal name As String) As T
        Return CType(GetType(Main).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F), T)
    End Function

    Public Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(10)
        While Not Ui(condition)
            Assert.True(Now < until, "timed out")
            Thread.Sleep(20)
        End While
    End Sub

    'Waits for the message box that the program shows, closes it and gives its text.
    Public Function Message() As String
        Dim text As String = Nothing
        WaitUntil(Function()
                      For Each w As Form In Application.OpenForms
                          If w.GetType().Name = "MessageBoxForm" Then
                              text = CStr(w.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w))
                              w.Close()
                              Return True
                          End If
                      Next
                      Return False
                  End Function)
        Return text
    End Function

    Private Sub OpenLine()
        If toProgram IsNot Nothing Then Return
        toProgram = New FileStream("/tmp/canfd-adapter", FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Dim reader As New FileStream("/tmp/canfd-adapter", FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Dim t As New Thread(Sub()
                                Dim buf(255) As Byte
                                Do
                                    Dim n As Integer = reader.Read(buf, 0, buf.Length)
                                    For i As Integer = 0 To n - 1
                                        fromProgram.Add(buf(i))
                                    Next
                                Loop
                            End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

    'The next n bytes that the program sent on the line, as hex: "41 00".
    Public Function Sent(ByVal n As Integer) As String
        OpenLine()
        Dim bytes As New List(Of String)
        Dim b As Byte
        For i As Integer = 1 To n
            Assert.True(fromProgram.TryTake(b, 10000), "sent so far: " & String.Join(" ", bytes))
            bytes.Add(b.ToString("X2"))
        Next
        Return String.Join(" ", bytes)
    End Function

    'What the program sends within a short while, as hex; "" when it sends nothing more.
    Public Function SentAfter() As String
        OpenLine()
        Dim bytes As New List(Of String)
        Dim b As Byte
        While fromProgram.TryTake(b, 300)
            bytes.Add(b.ToString("X2"))
        End While
        Return String.Join(" ", bytes)
    End Function

    'The adapter's reply, as hex: "05 8A".
    Public Sub Reply(ByVal hex As String)
        OpenLine()
        Dim data As Byte() = hex.Split(" "c).Select(Function(h) Convert.ToByte(h, 16)).ToArray()
        toProgram.Write(data, 0, data.Length)
        toProgram.Flush()
    End Sub
End Module
