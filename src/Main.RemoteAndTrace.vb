Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Neue Definitionen im Zusamementhang mit TAB 1 und TAB 2


    Private Sub Tab0_Bread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_read.Click
        Dim read_byte As Integer
        Dim UAddress As Integer
        Dim UByte As Integer
        Dim DataStr As String
        Dim FromUart As String
        T_read.Clear()

        ' Addresses 1024 to 3071 are read in groups of four: the address steps by 4 and each
        ' request returns four bytes. All other addresses are read one byte per request. N_Anz
        ' sets how many requests go out, so in the first branch it counts groups rather than
        ' bytes.
        If N_Add.Value >= 1024 And N_Add.Value < 3072 Then
            For i3 As Integer = 0 To N_Anz.Value - 1
                UAddress = N_Add.Value + 4 * i3
                ' The request's first byte is the address's high part with bits 4 and 5 set (48 =
                ' &H30), and the second is its low byte. Example: address &H412 gives &H34, then
                ' &H12.
                UByte = (UAddress \ 256) Or 48
                DataStr = Chr(UByte)

                UByte = UAddress Mod 256
                DataStr = DataStr & Chr(UByte)
                UARTSend(DataStr)

                FromUart = WaitForUARTReturn(4)
                For i As Integer = 0 To 3
                    read_byte = Asc(Mid(FromUart, i + 1, 1))
                    T_read.Text = T_read.Text & (UAddress + i).ToString("X3") & ": " & _
                        read_byte.ToString("X2") & vbCrLf
                Next i
            Next i3
        Else
            For i3 As Integer = 0 To N_Anz.Value - 1
                UAddress = N_Add.Value + i3
                UByte = (UAddress \ 256) Or 48
                DataStr = Chr(UByte)

                UByte = UAddress Mod 256
                DataStr = DataStr & Chr(UByte)
                UARTSend(DataStr)

                ' Outside the block range, the reply is a single byte for the single address just
                ' sent.
                FromUart = WaitForUARTReturn(1)
                read_byte = Asc(Mid(FromUart, 1, 1))
                T_read.Text = T_read.Text & (UAddress).ToString("X3") & ": " & _
                    read_byte.ToString("X2") & vbCrLf
            Next i3
        End If

    End Sub

    Private Sub Tab0_Bwrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_write.Click
        Dim UAddress As Integer
        Dim UByte As Integer
        Dim DataStr As String
        Dim Buf_byte As String
        Dim DataStrBuf As String = ""
        Dim WriteText As String = T_write.Text
        ' Each line of T_write yields at most one byte. Characters that are not hex digits are
        ' dropped, including the carriage return left by splitting on line feeds. Of the rest,
        ' only the last two digits count. Example: the line "0x1F2" keeps "01F2" and gives &HF2.
        ' Lines with no hex digit add nothing.
        Dim lines() As String = WriteText.Split(CChar(vbLf))
        Dim line As String
        Dim line_conv As String
        For Each line In lines
            line_conv = ""
            For j As Integer = 1 To line.Length
                If System.Text.RegularExpressions.Regex.IsMatch(Mid(line, j, 1), "[a-fA-F0-9]") Then
                    line_conv = line_conv & Mid(line, j, 1)
                End If
            Next j
            If line_conv.Length > 0 Then
                If line_conv.Length > 2 Then
                    line_conv = Mid(line_conv, line_conv.Length - 1, 2)
                End If
                ' The kept digits form one value from 0 to 255, stored as one character of
                ' DataStrBuf.
                Buf_byte = Chr(CInt("&H" & line_conv))
                DataStrBuf = DataStrBuf & Buf_byte
            End If
        Next
        If N_Add.Value >= 1024 And N_Add.Value < 3072 Then
            'write data to extended telegram
            Dim i3 As Integer = 0
            ' Only whole groups of four bytes are sent, each after its own two-byte address
            ' header. A remainder of one to three bytes at the end is not sent, and a buffer
            ' shorter than four bytes sends nothing.
            Do While i3 <= DataStrBuf.Length - 4
                UAddress = N_Add.Value + i3
                ' The write header sets only bit 5 (&H20) in the high part, where reads set &H30.
                ' Example: address &H412 gives &H24, then &H12.
                UByte = (UAddress \ 256) Or 32     'Block 2 für beliebige Daten
                DataStr = Chr(UByte)

                UByte = UAddress Mod 256
                DataStr = DataStr & Chr(UByte)
                UARTSend(DataStr)
                UARTSend(Mid(DataStrBuf, i3 + 1, 4))
                i3 = i3 + 4
            Loop
        Else
            ' Outside the block range, every byte goes out with its own header, to consecutive
            ' addresses starting at N_Add.
            For i3 As Integer = 0 To DataStrBuf.Length - 1
                UAddress = N_Add.Value + i3
                UByte = (UAddress \ 256) Or 32     'Block 1 ohne Controlbyte und CRC
                DataStr = Chr(UByte)

                UByte = UAddress Mod 256
                DataStr = DataStr & Chr(UByte)

                UARTSend(DataStr)
                UARTSend(Mid(DataStrBuf, i3 + 1, 1))
            Next i3
        End If
    End Sub

    Private Sub Tab0_Breset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_reset.Click
        ' The reset is the two bytes &H00 &H00, and no reply is read.
        Dim DataStr As String = Chr(&H0) & Chr(&H0)
        UARTSend(DataStr)
    End Sub

    Private Sub Tab0_Breadbaud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab0_Breadbaud.Click
        Dim UAddress As Integer
        Dim UByte(8) As Integer
        Dim DataStr As String
        Dim BaudData As String
        Dim Base_Baud As Integer
        Dim FD_Baud As Integer
        ' Addresses 4 to 11 are read one byte each. Each reply overwrites the entry that held the
        ' address, so UByte(0) to UByte(7) end up holding the bytes stored at 4 to 11.
        UAddress = &H4
        For i4 As Integer = 0 To 7
            UByte(i4) = UAddress + i4
            ' The leading "0" is character code 48, the same high-byte prefix Tab0_Bread_Click
            ' builds for an address below 256.
            DataStr = "0" & Chr(UByte(i4))
            UARTSend(DataStr)
            BaudData = WaitForUARTReturn(1)
            UByte(i4) = Asc(Mid(BaudData, 1, 1))
        Next i4
        ' Only the bytes at addresses 5 and 6 (base) and 9 and 10 (FD) enter the formula. The
        ' quotient is divided by 1000 and rounded to Integer. Example: 37 at address 5 and 60 at
        ' address 6 give 40000000 / (62 + 38) = 400000, shown as 400.
        Base_Baud = (40000000 / ((UByte(2) + 2) + (UByte(1) + 1))) / 1000
        FD_Baud = (40000000 / ((UByte(6) + 2) + (UByte(5) + 1))) / 1000
        MsgBox("Base-Baudrate = " & Base_Baud.ToString & "kbps" & vbCrLf & "FD-Baudrate = " & FD_Baud.ToString & "kbps" _
               , MsgBoxStyle.OkOnly)

    End Sub

    Private Sub Tab0_Bsetbaud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab0_Bsetbaud.Click
        ' The command is &H01 followed by four base-rate bytes and three FD-rate bytes, eight
        ' bytes in all, sent in one call.
        Dim DataStr As String = Chr(&H1)

        If Tab0_Cbsbaud.Text = "125" Then
            DataStr = DataStr & Chr(&H3F) & Chr(&H3F) & Chr(254) & Chr(&H0)
        ElseIf Tab0_Cbsbaud.Text = "250" Then
            DataStr = DataStr & Chr(&H1F) & Chr(&H1F) & Chr(&H7E) & Chr(&H0)
        ElseIf Tab0_Cbsbaud.Text = "500" Then
            DataStr = DataStr & Chr(15) & Chr(15) & Chr(62) & Chr(&H0)
        Else
            ' Any other base selection falls back to the 250 setting and tells the user.
            DataStr = DataStr & Chr(&H1F) & Chr(&H1F) & Chr(&H7E) & Chr(&H0)
            MsgBox("Undefinierte Base-Baudrate. Wert wird auf 250kbps gesetzt.")
        End If
        If Tab0_Cfdbaud.Text = "1000" Then
            DataStr = DataStr & Chr(&H0) & Chr(&H7E) & Chr(&H21)
        ElseIf Tab0_Cfdbaud.Text = "2000" Then
            DataStr = DataStr & Chr(&H0) & Chr(&H3F) & Chr(&H11)
        ElseIf Tab0_Cfdbaud.Text = "5000" Then
            DataStr = DataStr & Chr(&H0) & Chr(&H1E) & Chr(&H8)
        Else
            ' Any other FD selection falls back to the 1000 setting and tells the user.
            DataStr = DataStr & Chr(&H0) & Chr(&H7E) & Chr(&H21)
            MsgBox("Undefinierte FD-Baudrate. Wert wird auf 1000kbps gesetzt.")
        End If
        UARTSend(DataStr)
    End Sub

    Private Sub Tab0_Bfixbaud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab0_Bfixbaud.Click
        ' &H02 &H00 is sent, and no reply is read.
        Dim DataStr As String = Chr(&H2) & Chr(&H0)
        UARTSend(DataStr)
    End Sub

    Private Sub Tab1_Init()
        ' Index 0 of each array is the DLC row, and indices 1 to 8 are the data bytes.
        ' Tab1_BTrace, Tab1_BClear and Tab1_BAlarmReset all address the controls by these indices.
        ReDim Tab1_TB(0 To 9)
        ReDim Tab1_PB(0 To 9)
        ReDim Tab1_LB(0 To 9)
        'DLC
        Tab1_LB(0) = New Label
        Tab1_LB(0).Text = "D" + vbCrLf + "L" + vbCrLf + "C"
        Tab1_LB(0).Left = 3
        Tab1_LB(0).Top = 72
        Tab1_LB(0).Width = 10
        Tab1_LB(0).Height = 40
        TabSID.Controls.Add(Tab1_LB(0))

        Tab1_TB(0) = New TextBox
        Tab1_TB(0).Width = 39
        Tab1_TB(0).Height = 30
        Tab1_TB(0).Text = "00"
        Tab1_TB(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 15)
        Tab1_TB(0).Left = 24
        Tab1_TB(0).Top = 75
        TabSID.Controls.Add(Tab1_TB(0))

        Tab1_PB(0) = New PictureBox

        Tab1_PB(0).Width = TabSID.Width - 80
        Tab1_PB(0).Height = 52
        Tab1_PB(0).Left = 69
        Tab1_PB(0).Top = 64
        Tab1_PB(0).BackColor = Color.White
        ' Each PictureBox starts with a blank bitmap of its own size. Tab1_BTrace scrolls and
        ' draws into it, and Tab1_BClear replaces it the same way.
        Tab1_PB(0).Image = New Bitmap(Tab1_PB(0).Width, Tab1_PB(0).Height)
        TabSID.Controls.Add(Tab1_PB(0))

        Dim Spalten As Integer = 4
        Dim Zeilen As Integer = 2
        Dim Boxbreit As Integer
        Dim Boxpos As Integer
        Dim Boxhoch As Integer

        ' The area below the DLC strip is split into four columns and two rows of equal size.
        Boxbreit = TabSID.Width / Spalten
        Boxpos = Tab1_PB(0).Top + Tab1_PB(0).Height + 10
        Boxhoch = (TabSID.Height - Boxpos) / Zeilen

        For cnt As Integer = 1 To 8
            'BYTE
            Tab1_LB(cnt) = New Label
            Tab1_LB(cnt).Text = "B" + cnt.ToString
            Tab1_LB(cnt).Width = 20
            Tab1_LB(cnt).Height = 40
            ' Byte cnt goes in column (cnt-1) \ 2 and row (cnt-1) Mod 2, so the bytes fill each
            ' column top to bottom. Example: cnt=5 gives column 2, row 0.
            Tab1_LB(cnt).Left = 3 + (((cnt - 1) \ Zeilen) * Boxbreit)
            Tab1_LB(cnt).Top = CInt(Boxpos + ((cnt - 1) Mod Zeilen) * Boxhoch + 0.5 * Boxhoch)
            TabSID.Controls.Add(Tab1_LB(cnt))

            Tab1_TB(cnt) = New TextBox
            Tab1_TB(cnt).Width = 39
            Tab1_TB(cnt).Height = 30
            Tab1_TB(cnt).Text = "00"
            Tab1_TB(cnt).Font = New System.Drawing.Font("Microsoft Sans Serif", 15)
            Tab1_TB(cnt).Left = 24 + (((cnt - 1) \ Zeilen) * Boxbreit)
            ' Subtracting half the box height centres the text box on the row's middle, where the
            ' label also sits.
            Tab1_TB(cnt).Top = CInt(Boxpos + ((cnt - 1) Mod Zeilen) * Boxhoch + 0.5 * Boxhoch - Tab1_TB(cnt).Height / 2)
            TabSID.Controls.Add(Tab1_TB(cnt))

            Tab1_PB(cnt) = New PictureBox

            Tab1_PB(cnt).Width = Boxbreit - 80
            Tab1_PB(cnt).Height = Boxhoch - 10
            Tab1_PB(cnt).Left = 69 + (((cnt - 1) \ Zeilen) * Boxbreit)
            Tab1_PB(cnt).Top = Boxpos + ((cnt - 1) Mod Zeilen) * Boxhoch
            Tab1_PB(cnt).BackColor = Color.White
            Tab1_PB(cnt).Image = New Bitmap(Tab1_PB(cnt).Width, Tab1_PB(cnt).Height)
            TabSID.Controls.Add(Tab1_PB(cnt))

        Next
        ' Tab1_SID must already hold the traced ID when this runs. It is shown as three hex
        ' digits.
        Tab1_LCANID.Text = "CAN-ID: " & Tab1_SID.ToString("X3")
    End Sub

    'Neu oder Änderung für tracing or analyzing a ID
    Private Sub Tab1_BTrace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab1_BTrace.Click
        Dim RXFrame As Integer
        Dim DLC(9) As Integer
        Dim PB_ypos(9) As Integer
        Dim PB_ypos_neu As Integer
        Dim DLC_neu As Integer
        Dim B_Value As Integer
        Dim TB_Value As String
        Dim b As Bitmap
        Dim copy As Bitmap
        Dim s As Drawing.Rectangle
        Dim g As Graphics
        Dim stift As Pen
        Dim ack As Boolean
        ' Start sends &H10 &H00 and then polls frames in a loop, passing the button to
        ' WaitForUARTReturn. A second click runs the other branch, which sets the text back so the
        ' loop ends, and sends &H20 &H00.
        If Tab1_BTrace.Text = "Start Trace" Then
            TB_Value = Chr(&H10) & Chr(0)
            UARTSend(TB_Value)
            Tab1_BTrace.Text = "Stop Trace"
            Application.DoEvents()
            stift = Pens.Blue
            ' -1 means no sample has arrived yet for that row, so the first matching frame seeds
            ' both the previous value and the previous plot height.
            For cnt As Integer = 0 To 8
                PB_ypos(cnt) = -1
                DLC(cnt) = -1
            Next
            ack = False
            While (Tab1_BTrace.Text = "Stop Trace" And Not ack)
                ' Each frame is 16 bytes. Sixteen zero bytes end tracing as the key press on the
                ' device.
                TB_Value = WaitForUARTReturn(16, Tab1_BTrace)
                If Tab1_BTrace.Text <> "Stop Trace" Or IsDisposed Then Exit While
                ack = True
                For cnt As Integer = 1 To 16
                    If Asc(Mid(TB_Value, cnt, 1)) > 0 Then ack = False
                Next
                If Not ack Then
                    ' The ID is rebuilt from three places: the low byte from byte 1, bits 8 to 10
                    ' from the low three bits of byte 2, and bit 11 from &H20 in byte 4. Example:
                    ' &HA5, &H01, any, &H20 gives &H9A5.
                    B_Value = Asc(Mid(TB_Value, 1, 1))    'Reihenfolge MSB und LSB getauscht
                    RXFrame = Asc(Mid(TB_Value, 2, 1))
                    B_Value += (RXFrame And 7) * 256
                    RXFrame = Asc(Mid(TB_Value, 4, 1))
                    If (RXFrame And &H20) = &H20 Then B_Value += 2048
                    ' Frames with any other ID are only logged to T_RX and are not plotted.
                    If B_Value = Tab1_SID Then
                        If SetMark Then stift = Pens.Violet Else stift = Pens.Blue   'eigentlich gar nicht so sinnvoll
                        RXFrame = Asc(Mid(TB_Value, 5, 1))
                        ' The DLC is the low nibble of byte 5.
                        DLC_neu = RXFrame And &HF
                        If DLC(0) = -1 Then DLC(0) = DLC_neu
                        Tab1_TB(0).Text = DLC_neu.ToString
                        ' The value is compared with the previous frame's value, not the first
                        ' one. Any change turns the box red, and the red stays until
                        ' Tab1_BAlarmReset, even if later values match again.
                        If DLC_neu <> DLC(0) Then Tab1_TB(0).BackColor = Color.Red
                        'Darstellung anpassen
                        b = CType(Tab1_PB(0).Image, Bitmap)    'Bild dem Koordinatensystem zuordnen
                        ' The plot scrolls by copying the old image one pixel to the left into a
                        ' new bitmap. This leaves the rightmost column free for the new sample.
                        copy = New Bitmap(b.Width, b.Height)
                        s = New Drawing.Rectangle(1, 0, b.Width - 1, b.Height)   '1 --> 0
                        g = Graphics.FromImage(copy)
                        g.DrawImage(b, New Drawing.Rectangle(0, 0, s.Width, s.Height), s, GraphicsUnit.Pixel)
                        ' DLC 0 maps to Height-2 and 15 maps to the top. Example: height 52 and
                        ' DLC 8 give 50 - 8/15*50 = 23.3, stored as 23.
                        PB_ypos_neu = b.Height - 2 - (DLC_neu / (2 ^ 4 - 1)) * (b.Height - 2)
                        If PB_ypos(0) = -1 Then PB_ypos(0) = PB_ypos_neu
                        ' A pending marker draws a full-height red line in the new column, and the
                        ' violet pen is used for this frame.
                        If SetMark Then g.DrawLine(Pens.Red, b.Width - 1, 0, b.Width - 1, b.Height)
                        ' A vertical line from the previous height to the new one joins the
                        ' samples. Equal heights give a two-pixel dot.
                        If PB_ypos(0) = PB_ypos_neu Then
                            g.DrawLine(stift, b.Width - 1, PB_ypos_neu, b.Width - 1, PB_ypos_neu + 1)   'falls letzter und neuerter Wert gleich sind
                        ElseIf PB_ypos(0) > PB_ypos_neu Then
                            g.DrawLine(stift, b.Width - 1, PB_ypos(0), b.Width - 1, PB_ypos_neu)
                        Else
                            g.DrawLine(stift, b.Width - 1, PB_ypos(0) + 1, b.Width - 1, PB_ypos_neu + 1)
                        End If
                        Tab1_PB(0).Image = copy
                        g.Dispose()
                        ' The old bitmap is disposed only after the PictureBox already holds the
                        ' new one.
                        b.Dispose()
                        PB_ypos(0) = PB_ypos_neu
                        DLC(0) = DLC_neu
                        For cnt As Integer = 1 To 8
                            ' Data bytes 1 to 8 are frame bytes 9 to 16. All eight are plotted
                            ' whatever the DLC, on a 0 to 255 scale.
                            B_Value = Asc(Mid(TB_Value, cnt + 8, 1))
                            If DLC(cnt) = -1 Then DLC(cnt) = B_Value
                            Tab1_TB(cnt).Text = B_Value.ToString("X2")
                            If DLC(cnt) <> B_Value Then Tab1_TB(cnt).BackColor = Color.Red
                            'Darstellung anpassen
                            b = CType(Tab1_PB(cnt).Image, Bitmap)    'Bild dem Koordinatensystem zuordnen
                            copy = New Bitmap(b.Width, b.Height)
                            s = New Drawing.Rectangle(1, 0, b.Width - 1, b.Height)   '1 --> 0
                            g = Graphics.FromImage(copy)
                            g.DrawImage(b, New Drawing.Rectangle(0, 0, s.Width, s.Height), s, GraphicsUnit.Pixel)
                            ' Example: a box 100 high and value &H80 give 98 - 128/255*98 = 48.8,
                            ' stored as 49.
                            PB_ypos_neu = b.Height - 2 - (B_Value / (2 ^ 8 - 1)) * (b.Height - 2)
                            If PB_ypos(cnt) = -1 Then PB_ypos(cnt) = PB_ypos_neu
                            If SetMark Then g.DrawLine(Pens.Red, b.Width - 1, 0, b.Width - 1, b.Height)
                            If PB_ypos(cnt) = PB_ypos_neu Then
                                g.DrawLine(stift, b.Width - 1, PB_ypos_neu, b.Width - 1, PB_ypos_neu + 1)   'falls letzter und neuerter Wert gleich sind
                            ElseIf PB_ypos(cnt) > PB_ypos_neu Then
                                g.DrawLine(stift, b.Width - 1, PB_ypos(cnt), b.Width - 1, PB_ypos_neu)
                            Else
                                g.DrawLine(stift, b.Width - 1, PB_ypos(cnt) + 1, b.Width - 1, PB_ypos_neu + 1)
                            End If
                            Tab1_PB(cnt).Image = copy
                            g.Dispose()
                            b.Dispose()
                            PB_ypos(cnt) = PB_ypos_neu
                            DLC(cnt) = B_Value
                        Next
                        ' The marker is cleared only after a matching frame, so it waits for the
                        ' next frame of the traced ID.
                        SetMark = False
                    Else
                        T_RX.Text = T_RX.Text + "Falsche ID!" + B_Value.ToString("X3") + vbCrLf
                    End If
                Else
                    Tab1_BTrace.Text = "Start Trace"
                    Application.DoEvents()
                    MsgBox("Am Gerät wurde die Taste gedrückt - Tracing-Modus wurde beendet", MsgBoxStyle.OkOnly)
                End If
            End While
        Else
            TB_Value = Chr(&H20) & Chr(0)
            UARTSend(TB_Value)
            Tab1_BTrace.Text = "Start Trace"
            Application.DoEvents()
            ' After the stop command, waiting 100 ms and clearing the input drops frames still on
            ' the way, so later requests do not read them as replies.
            Threading.Thread.Sleep(100)
            UART_ClearInput()
        End If
    End Sub

    Private Sub Tab1_BIDchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab1_BIDchange.Click
        Dim DataStr As String
        Dim n_id As Integer
        Dim B_Value As Integer
        n_id = CInt(Tab1_NID.Value)
        ' The ID goes out as high byte, then low byte. Example: &H123 gives &H01 &H23.
        B_Value = n_id \ 256
        DataStr = Chr(B_Value)
        B_Value = n_id Mod 256
        DataStr = DataStr & Chr(B_Value)
        UARTSend(DataStr)
        ' Tab1_SID is the ID that both trace tabs match frames against, so both labels are
        ' updated.
        Tab1_SID = n_id
        Tab1_LCANID.Text = "CAN-ID: " & n_id.ToString("X3")
        Tab2_LCANID.Text = "CAN-ID: " & n_id.ToString("X3")
    End Sub

    Private Sub Tab1_BClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab1_BClear.Click
        For cnt As Integer = 0 To 8
            ' Fresh blank bitmaps restart all nine plots. The previous values and heights held by
            ' a running trace are not touched.
            Tab1_PB(cnt).Image = New Bitmap(Tab1_PB(cnt).Width, Tab1_PB(cnt).Height)
        Next
    End Sub

    Private Sub Tab1_BAlarmReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab1_BAlarmReset.Click
        For cnt As Integer = 0 To 8
            ' Only the red alarm colour is reset. The next differing value sets it again.
            Tab1_TB(cnt).BackColor = Color.White
        Next
    End Sub

    Private Sub Tab1_BMarkerSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab1_BMarkerSet.Click
        ' SetMark is shared by both trace tabs and is read on the next matching frame.
        SetMark = True
    End Sub

    'neu anlegen für tracing or analyzing a protocol
    'nur Signalaufzeichnung vorhanden
    'Bitmuster aufnehmen, umrechnen
    Private Sub Tab2_Init()
        ' Tab2 shows the same Tab1_SID as Tab1, so both tabs trace one ID.
        Tab2_LCANID.Text = "CAN-ID: " & Tab1_SID.ToString("X3")
        Tab2_PB.BackColor = Color.White
        Tab2_PB.Image = New Bitmap(Tab2_PB.Width, Tab2_PB.Height)
    End Sub

    Private Sub Tab2_BTrace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab2_BTrace.Click
        Dim RXFrame As Integer
        Dim Bitsequenz() As String
        Dim Bit As Integer
        Dim ByteNr As Integer
        Dim Daten As Integer
        Dim Pos As Integer
        Dim DLC As Integer
        Dim PB_ypos_neu As Integer
        Dim PB_ypos As Integer
        Dim B_Value As Integer
        Dim Byte_Value As String
        Dim b As Bitmap
        Dim s As Drawing.Rectangle
        Dim g As Graphics
        Dim stift As Pen
        Dim ack As Boolean
        ' Start, stop, the end on sixteen zero bytes and the ID rebuild all work as in
        ' Tab1_BTrace. Here, though, chosen bits of the data bytes are joined into one plotted
        ' value.
        If Tab2_BTrace.Text = "Start Trace" Then
            Byte_Value = Chr(&H10) & Chr(0)
            UARTSend(Byte_Value)
            Tab2_BTrace.Text = "Stop Trace"
            Application.DoEvents()
            stift = Pens.Blue
            ' PB_ypos holds the previous plot height and DLC holds the previous decoded value. -1
            ' means none yet.
            For cnt As Integer = 0 To 8
                PB_ypos = -1
                DLC = -1
            Next
            ack = False
            While (Tab2_BTrace.Text = "Stop Trace" And Not ack)
                Byte_Value = WaitForUARTReturn(16, Tab2_BTrace)
                If Tab2_BTrace.Text <> "Stop Trace" Or IsDisposed Then Exit While
                ack = True
                For cnt As Integer = 1 To 16
                    If Asc(Mid(Byte_Value, cnt, 1)) > 0 Then ack = False
                Next
                If Not ack Then
                    B_Value = Asc(Mid(Byte_Value, 1, 1))    'Reihenfolge MSB und LSB getauscht
                    RXFrame = Asc(Mid(Byte_Value, 2, 1))
                    B_Value += (RXFrame And 7) * 256
                    RXFrame = Asc(Mid(Byte_Value, 4, 1))
                    If (RXFrame And &H20) = &H20 Then B_Value += 2048
                    If B_Value = Tab1_SID Then
                        If SetMark Then stift = Pens.Violet Else stift = Pens.Blue   'eigentlich gar nicht so sinnvoll
                        ' Tab2_TBitSequenz lists bits separated by "_". In each entry, character 1
                        ' is the byte number and character 3 is the bit number, counted from 1;
                        ' the character between them is not read.
                        Bitsequenz = Tab2_TBitSequenz.Text.Split(CChar("_"))
                        Daten = 0
                        For Pos = 1 To Bitsequenz.Length
                            ByteNr = Val(Mid(Bitsequenz(Pos - 1), 1, 1))
                            Bit = Val(Mid(Bitsequenz(Pos - 1), 3, 1))
                            ' Byte number n reads frame byte 8 + n, so 1 to 8 select the data
                            ' bytes.
                            RXFrame = Asc(Mid(Byte_Value, 8 + ByteNr, 1))
                            ' Masking with 2^(Bit-1) and then dividing by the same value gives 0
                            ' or 1.
                            B_Value = (RXFrame And 2 ^ (Bit - 1)) / 2 ^ (Bit - 1)
                            ' The first entry becomes the highest bit. Example: "1.8_1.7_2.1" with
                            ' data byte 1 = &HC0 and bit 1 of byte 2 clear gives 4 + 2 + 0 = 6.
                            Daten = Daten + (B_Value * (2 ^ (Bitsequenz.Length - Pos)))
                        Next Pos
                        If SetMark Then
                            ' The newest entry goes on top, and a frame that carried a marker is
                            ' prefixed with "*".
                            Tab2_TProt.Text = "*h" & Daten.ToString("X") & " : d" & Daten.ToString & vbCrLf & Tab2_TProt.Text
                        Else
                            Tab2_TProt.Text = "h" & Daten.ToString("X") & " : d" & Daten.ToString & vbCrLf & Tab2_TProt.Text
                        End If
                        ' DLC holds the previous decoded value, so any change from one frame to
                        ' the next turns Tab2_TWert red.
                        If DLC = -1 Then DLC = Daten
                        Tab2_TWert.Text = Daten.ToString
                        If Daten <> DLC Then Tab2_TWert.BackColor = Color.Red
                        'Darstellung anpassen
                        b = CType(Tab2_PB.Image, Bitmap)    'Bild dem Koordinatensystem zuordnen
                        Dim copy As Bitmap = New Bitmap(b.Width, b.Height)
                        s = New Drawing.Rectangle(1, 0, b.Width - 1, b.Height)   '1 --> 0
                        g = Graphics.FromImage(copy)
                        g.DrawImage(b, New Drawing.Rectangle(0, 0, s.Width, s.Height), s, GraphicsUnit.Pixel)
                        ' The scale runs from 0 at the bottom to 2^n - 1 at the top, for n listed
                        ' bits. Example: 3 bits and value 6 on a height of 100 give 98 - 6/7*98 =
                        ' 14.
                        PB_ypos_neu = b.Height - 2 - (Daten / (2 ^ Bitsequenz.Length - 1)) * (b.Height - 2)
                        If PB_ypos = -1 Then PB_ypos = PB_ypos_neu
                        If SetMark Then g.DrawLine(Pens.Red, b.Width - 1, 0, b.Width - 1, b.Height)
                        If PB_ypos = PB_ypos_neu Then
                            g.DrawLine(stift, b.Width - 1, PB_ypos_neu, b.Width - 1, PB_ypos_neu + 1)   'falls letzter und neuerter Wert gleich sind
                        ElseIf PB_ypos > PB_ypos_neu Then
                            g.DrawLine(stift, b.Width - 1, PB_ypos, b.Width - 1, PB_ypos_neu)
                        Else
                            g.DrawLine(stift, b.Width - 1, PB_ypos + 1, b.Width - 1, PB_ypos_neu + 1)
                        End If
                        Tab2_PB.Image = copy
                        g.Dispose()
                        b.Dispose()
                        PB_ypos = PB_ypos_neu
                        DLC = Daten
                        SetMark = False
                    Else
                        T_RX.Text = T_RX.Text + "Falsche ID!" + B_Value.ToString("X3") + vbCrLf
                    End If
                Else
                    Tab2_BTrace.Text = "Start Trace"
                    Application.DoEvents()
                    MsgBox("Am Gerät wurde die Taste gedrückt - Tracing-Modus wurde beendet", MsgBoxStyle.OkOnly)
                End If
            End While
        Else
            Byte_Value = Chr(&H20) & Chr(0)
            UARTSend(Byte_Value)
            Tab2_BTrace.Text = "Start Trace"
            Application.DoEvents()
            ' As in Tab1_BTrace, the pause and clear drop frames still arriving after the stop
            ' command.
            Threading.Thread.Sleep(100)
            UART_ClearInput()
        End If
    End Sub

    Private Sub Tab2_BIDchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab2_BIDchange.Click
        Dim DataStr As String
        Dim n_id As Integer
        Dim B_Value As Integer
        n_id = CInt(Tab2_NID.Value)
        B_Value = n_id \ 256
        DataStr = Chr(B_Value)
        B_Value = n_id Mod 256
        DataStr = DataStr & Chr(B_Value)
        UARTSend(DataStr)
        ' This sets the same shared Tab1_SID as Tab1_BIDchange and sends the same two-byte
        ' command.
        Tab1_SID = n_id
        Tab1_LCANID.Text = "CAN-ID: " & n_id.ToString("X3")
        Tab2_LCANID.Text = "CAN-ID: " & n_id.ToString("X3")
    End Sub

    Private Sub Tab2_BClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab2_BClear.Click
        ' Clearing resets the plot and the log, but not the red alarm colour.
        Tab2_PB.Image = New Bitmap(Tab2_PB.Width, Tab2_PB.Height)
        Tab2_TProt.Clear()
    End Sub

    Private Sub Tab2_BAlarmReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab2_BAlarmReset.Click
        Tab2_TWert.BackColor = Color.White
    End Sub

    Private Sub Tab2_BMarkerSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab2_BMarkerSet.Click
        SetMark = True
    End Sub
End Class
