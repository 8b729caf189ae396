' Drives the serial link to the device through the MSComm control, or a simulation mode when the
' machine has no serial port. Received characters from the port's OnComm event or from the
' simulation button are appended to the shared Inputstr buffer and can be logged as hex. UARTSend
' writes a command; WaitForUARTReturn then pumps UI events until enough characters are buffered
' and removes them from the front of Inputstr. The Tab0 buttons use this send-then-wait pattern to
' read and set pin states, and the connected flag decides everywhere whether the port is touched.
Imports System.IO.Ports
Imports System.Text.RegularExpressions

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Initialisierungen, Grundfunktionen

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load 'wird beim Start geladen
        'serielle Schnittstelle initialisieren und öffnen

        Dim portnames() As String = SerialPort.GetPortNames  'bei Simulation: Objekt MSComm1 löschen
        If portnames.Length > 0 Then
            With MSComm1
                ' Takes the number after the first three characters of the first port name, e.g.
                ' "COM12" gives 12; only the first listed port is ever used.
                .CommPort = Val(Mid(portnames(0), 4))
                .Settings = "9600,N,8,1"
                ' A threshold of 1 raises OnComm for every single received character.
                .RThreshold = 1
                .InputLen = 0 '0=Read alles im Buffer
                .PortOpen = True
            End With
            L_SimRcv.Visible = False
            T_SimRcv.Visible = False
            B_SimRcv.Visible = False
            Me.Text = "CAN-FD Sniffer - an " & portnames(0)
            ' Set before the Tab init calls and checked by FormClosed, UARTSend and
            ' WaitForUARTReturn, so that in simulation mode no port access happens.
            connected = True
        Else
            L_SimRcv.Visible = True
            T_SimRcv.Visible = True
            B_SimRcv.Visible = True
            Me.Text = "CAN-FD Sniffer - Simulationsmodus"
            connected = False
        End If

        Tab0_Init()
        Tab1_Init()
        Tab2_Init()
        Tab4_Init()

        SetMark = False

        initialized = True

    End Sub

    Private Sub Main_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed 'Ende
        ' The port was only opened at load when connected is True, so only then is it closed.
        If connected Then MSComm1.PortOpen = False
        Application.Exit()
    End Sub

    Private Sub MSComm1_OnComm() Handles MSComm1.OnComm 'Ereignis Kommunikation kommt an vom MSComm
        Dim ch As String, t As Integer
        Dim str As String, n As Integer, i As Integer
        Select Case MSComm1.CommEvent
            ' On an overrun or receive buffer overflow the port is closed and the user is told;
            ' further receive events cannot arrive after that.
            Case MSCommLib.CommEventConstants.comEventOverrun
                MSComm1.PortOpen = False
                MsgBox("comEventOverrun aufgetreten")
            Case MSCommLib.CommEventConstants.comEventRxOver
                MSComm1.PortOpen = False
                MsgBox("comEventRxOver aufgetreten")
            Case MSCommLib.OnCommConstants.comEvReceive
                ' With InputLen 0 this reads everything buffered, possibly several characters in
                ' one event.
                str = MSComm1.Input
                Inputstr = Inputstr & str
                If Ch_RxProt.Checked Then 'UART-Log führen
                    n = Len(str)
                    ' Each character is logged as two hex digits plus a comma, e.g. a line feed
                    ' becomes "0A,"; no line break is added between events.
                    For i = 1 To n
                        ch = Mid(str, i, 1)
                        t = Asc(ch)
                        T_RX.Text = T_RX.Text & t.ToString("X2") & ","
                    Next
                End If
        End Select
    End Sub

    Private Sub B_SimRcv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_SimRcv.Click
        Dim ch As String, part As String
        Dim str As String = ""
        Dim s As String = T_SimRcv.Text
        Dim n As Integer, i As Integer, t As Integer
        Dim parts() As String
        Dim hex As String
        Dim res As Integer

        's hat Format AB,BC,... als Hexcode
        parts = s.Split(",")
        ' Each comma-separated field yields at most one character; non-hex characters are dropped
        ' and fields left empty add nothing.
        For Each part In parts
            hex = ""
            For i = 1 To part.Length
                If Regex.IsMatch(Mid(part, i, 1), "[a-fA-F0-9]") Then 'validieren, keine blöden Sachen eingeben ;-)
                    hex = hex & Mid(part, i, 1)
                End If
            Next
            If hex.Length > 0 Then  'auf 8 Bit begrenzen und Zeichen an Inputstr anhängen
                ' Only the last two hex digits count, e.g. "1a3" becomes "a3", which is 163.
                If hex.Length > 2 Then hex = Mid(hex, hex.Length - 1, 2) 'letzte 8 Bit
                res = CInt("&H" + hex)
                str = str & Chr(res)
            End If
        Next

        ' Simulated bytes join the same buffer as real ones, so WaitForUARTReturn treats both
        ' alike.
        Inputstr = Inputstr & str

        If Ch_RxProt.Checked Then 'UART-Log führen
            n = Len(str)
            For i = 1 To n
                ch = Mid(str, i, 1)
                t = Asc(ch)
                T_RX.Text = T_RX.Text & t.ToString("X2") & ","
            Next
        End If
    End Sub

    Private Sub B_TXclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_TXclear.Click
        T_TX.Clear()
    End Sub

    Private Sub B_RXclear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_RXclear.Click
        T_RX.Clear()
    End Sub

    ''' <summary>
    ''' Discards any characters still buffered so that a later wait does not consume stale data.
    ''' </summary>
    Private Sub UART_ClearInput() 'Sonderfall reset muss Puffer löschen
        Inputstr = ""
    End Sub

    Private Sub UARTSend(ByVal outstr As String) 'Sendet String über UART und schreibt alles in T_TX als Hexcode mit Komma dazwischen
        Dim ch As String, t As Integer
        Dim n As Integer, i As Integer
        ' In simulation mode nothing is sent, but the transmit log is still written.
        If connected Then MSComm1.Output = outstr
        If Ch_TxProt.Checked Then 'UART-Log führen
            n = Len(outstr)
            For i = 1 To n
                ch = Mid(outstr, i, 1)
                t = Asc(ch)
                T_TX.Text = T_TX.Text & t.ToString("X2") & ","
            Next
            ' Unlike the receive log, each sent command ends its own line in T_TX.
            T_TX.Text = T_TX.Text & vbNewLine
        End If
    End Sub

    Private Function WaitForUARTReturn(ByVal anz As Integer, Optional ByVal job As Button = Nothing) As String 'wartet auf anz Zeichen wieder aus dem Inputstr
        Dim str As String
        Dim s As String
        Dim i As Integer

        ' Prefills the simulation box with anz zero bytes, e.g. anz = 3 builds ",00,00,00" and Mid
        ' drops the leading comma to give "00,00,00".
        If Not connected Then
            MsgBox("Es werden " & anz.ToString & "Bytes Empfang erwartet. Bytes über Sim-Receive senden!")
            s = ""
            For i = 1 To anz
                s = s & ",00"
            Next
            s = Mid(s, 2)
            T_SimRcv.Text = s
        End If
        ' Returns once anz characters are buffered or the form is closed. DoEvents lets
        ' MSComm1_OnComm or a B_SimRcv click run and append to Inputstr meanwhile. A connected
        ' adapter gets 2 seconds to reply to a command; a job that waits for frames waits while
        ' its button reads "Stop ...". Characters that did not come read as zero bytes.
        Dim limit As Date = Now.AddSeconds(2)
        While Inputstr.Length < anz And Not IsDisposed And If(job Is Nothing, Not connected Or Now < limit, job.Text.StartsWith("Stop"))
            Application.DoEvents()
        End While
        ' The timeout message appears only for plain command waits; a stopped job returns its
        ' missing bytes as zeros without a message.
        If Inputstr.Length < anz And job Is Nothing And Not IsDisposed Then MsgBox("Keine Antwort vom Gerät - fehlende Bytes gelten als 00")
        ' Padding with Chr(0) makes the result exactly anz long; leftover characters stay
        ' buffered, e.g. "ABC" with anz 2 returns "AB" and keeps "C".
        Inputstr = Inputstr.PadRight(anz, Chr(0))
        str = Mid(Inputstr, 1, anz)
        Inputstr = Mid(Inputstr, anz + 1)
        Return str
    End Function


    'Initialisierungen Tab0

    Private Sub Tab0_Init()
        ' Baud choices are stored as strings in both lists.
        Tab0_Cbsbaud.Items.Add("125")
        Tab0_Cbsbaud.Items.Add("250")
        Tab0_Cbsbaud.Items.Add("500")
        Tab0_Cfdbaud.Items.Add("1000")
        Tab0_Cfdbaud.Items.Add("2000")
        Tab0_Cfdbaud.Items.Add("5000")

    End Sub

#Region "Tab0-Buttons"

    Private Sub Tab0_BLesPins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_LesPins.Click
        Dim str As String
        Dim instr As String
        Dim input1 As Integer, input2 As Integer

        ' Command "A" with a zero byte asks for the pin state; the device answers with two bytes.
        str = "A" & Chr(0)
        UARTSend(str)
        instr = WaitForUARTReturn(2)
        ' The two reply bytes are split into their bit values below, the second byte first.
        input1 = Asc(Mid(instr, 1, 1))
        input2 = Asc(Mid(instr, 2, 1))

        ' 1. Byte Input: [-|-|-|-|RChel|RINT1|RInt0|RSof]   Soft-Output: [-|-|-|-|-|-|-|-]
        '2. Byte Input: [Rsel8|Rsel4|Rsel2|Rsel1|Rbut|RLedG|RLedR|RSelPl]   Soft-Output: [Sel8|Sel4|Sel2|Sel1|-|LedG|LedR|SelPl]

        If (input2 And 1) = 1 Then Ch_Rselplus.Checked = True Else Ch_Rselplus.Checked = False
        If (input2 And 2) = 2 Then Ch_Rledr.Checked = True Else Ch_Rledr.Checked = False
        If (input2 And 4) = 4 Then Ch_Rledg.Checked = True Else Ch_Rledg.Checked = False
        If (input2 And 8) = 8 Then Ch_Rbut.Checked = True Else Ch_Rbut.Checked = False
        If (input2 And 16) = 16 Then Ch_Rsel1.Checked = True Else Ch_Rsel1.Checked = False
        If (input2 And 32) = 32 Then Ch_Rsel2.Checked = True Else Ch_Rsel2.Checked = False
        If (input2 And 64) = 64 Then Ch_Rsel4.Checked = True Else Ch_Rsel4.Checked = False
        If (input2 And 128) = 128 Then Ch_Rsel8.Checked = True Else Ch_Rsel8.Checked = False
        ' Only the low four bits of the first byte are shown.
        If (input1 And 1) = 1 Then Ch_Rsof.Checked = True Else Ch_Rsof.Checked = False
        If (input1 And 2) = 2 Then Ch_Rint0.Checked = True Else Ch_Rint0.Checked = False
        If (input1 And 4) = 4 Then Ch_Rint1.Checked = True Else Ch_Rint1.Checked = False
        If (input1 And 8) = 8 Then Ch_Rint.Checked = True Else Ch_Rint.Checked = False

    End Sub

    Private Sub Tab0_BSetPins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_SetPins.Click
        Dim ch As Integer = 0
        Dim str As String
        ' Builds the output byte from three checkboxes, e.g. Rselplus and Rledg checked give 1 Or
        ' 4 = 5.
        If Ch_Rselplus.Checked Then ch = ch Or 1
        If Ch_Rledr.Checked Then ch = ch Or 2
        If Ch_Rledg.Checked Then ch = ch Or 4

        ' Command "@" carries the byte; no reply is awaited, so nothing is taken from Inputstr.
        str = "@" & Chr(ch)
        UARTSend(str)
    End Sub


#End Region

End Class
