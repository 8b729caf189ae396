' Records CAN frame headers that arrive over the UART into a counted list, and builds and sends
' single CAN or CAN FD frames from the transmit tab. The record loop runs inside the start/stop
' button's click handler. It reads three-byte headers and tallies each distinct SID and flag
' combination in Tab3_List until the button is pressed again or an all-zero header arrives. On the
' transmit side, Tab4_Init creates 64 hidden hex byte fields once, and the option and DLC handlers
' call ShowDataFields to show as many as the DLC allows. The send handler writes an eight-byte
' header, then as many data bytes as the one-byte reply requests.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    '#########################################################################################################################################
    'Frames Anzeigen!!!
    '#########################################################################################################################################
    'Startbutton Start-Stop Protokoll Timer
    Private Sub Tab3_BStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab3_BStartStop.Click

        Dim lReturnsB As String
        Dim xSID As String
        Dim BC1, BC2, BC3, SID, xBRS, xFDF, xRTR, xIDE, xDLC, ll As Integer
        Dim Found As Boolean

        ' The button caption doubles as the run state: the loop re-reads it after each wait, so a
        ' second click, which sets it back to Start Protokoll in the Else branch, ends recording.
        ' DoEvents lets the new caption paint before the blocking loop starts.
        If Tab3_BStartStop.Text = "Start Protokoll" Then
            Tab3_BStartStop.Text = "Stop Protokoll"
            Application.DoEvents()

            Dim TimeOutFlag As Boolean = False

            Do While Tab3_BStartStop.Text = "Stop Protokoll" And TimeOutFlag = False  'Im Start-Stop Protokoll Betrieb
                lReturnsB = WaitForUARTReturn(3, Tab3_BStartStop)         'Auf Frame warten
                ' Leaves at once if the caption changed during the wait or the form was closed,
                ' before the returned bytes are used.
                If Tab3_BStartStop.Text <> "Stop Protokoll" Or IsDisposed Then Exit Do
                TimeOutFlag = True
                ' A header of three zero bytes counts as the end signal; any nonzero byte clears
                ' the flag.
                For ll = 1 To 3
                    If Asc(Mid$(lReturnsB, ll, 1)) > 0 Then TimeOutFlag = False
                Next ll

                If TimeOutFlag = False Then            'Timeout nicht erfolgt
                    BC1 = Asc(Mid$(lReturnsB, 1, 1))
                    BC2 = Asc(Mid$(lReturnsB, 2, 1))
                    BC3 = Asc(Mid$(lReturnsB, 3, 1))
                    ' A header starts with bit 7 set in the first byte and clear in the second.
                    ' Example: bytes &HD8, &H45, &H23 give BRS 1, RTR 0, IDE 1, DLC 8, FDF 1 and
                    ' SID &H523, which is the low nibble 5 of the second byte times 256 plus &H23.
                    If (BC1 And &H80) = &H80 And (BC2 And &H80) = &H0 Then   'Startbit gefunden, Typ erkennen
                        ' Masking and then dividing by the same power of two yields exactly 0 or
                        ' 1.
                        xFDF = CInt(((BC2 And &H40) / &H40))                 'FDF-Bit
                        SID = ((BC2 And &HF) * (&H100)) : SID = SID + BC3    'SID berechnen aus bc2,bc3
                        xSID = SID.ToString("X3")                            'nach HEX wandeln
                        xBRS = CInt(((BC1 And &H40) / &H40))                 'BRS-Bit
                        xRTR = CInt(((BC1 And &H20) / &H20))                 'RTR-Bit
                        xIDE = CInt(((BC1 And &H10) / &H10))                 'IDE-Bit
                        xDLC = BC1 And &HF                                   'DLC-Bit

                        Found = False   'Werte in tabelle suchen
                        ' A row matches only if all six key columns equal the decoded values;
                        ' setting ll to the last index ends the loop after the first match.
                        For ll = 0 To Tab3_List.Rows.Count - 1
                            If Tab3_List.Item("SID", ll).Value = xSID And Tab3_List.Item("FDF", ll).Value = xFDF And Tab3_List.Item("BRS", ll).Value = xBRS And Tab3_List.Item("RTR", ll).Value = xRTR And Tab3_List.Item("IDE", ll).Value = xIDE And Tab3_List.Item("DLC", ll).Value = xDLC Then
                                Tab3_List.Item("CNT", ll).Value += 1
                                Found = True
                                ll = Tab3_List.Rows.Count - 1
                            End If
                        Next
                        If Found = False Then
                            ' Values are added by position, starting with a count of 1, so the
                            ' grid's columns must be in the order CNT, SID, FDF, BRS, RTR, IDE,
                            ' DLC.
                            Tab3_List.Rows.Add(New Object() {1, SID.ToString("X3"), xFDF, xBRS, xRTR, xIDE, xDLC})    'neuer Datensatz
                        End If
                    Else
                        ' Not a header: one more byte is read and discarded, which shifts the next
                        ' three-byte read by one byte.
                        lReturnsB = WaitForUARTReturn(1, Tab3_BStartStop)
                    End If
                Else
                    ' The all-zero case stops recording and reports it; resetting the caption
                    ' makes the loop condition fail.
                    Tab3_BStartStop.Text = "Start Protokoll"
                    Application.DoEvents()
                    MsgBox("Am Gerät wurde die Taste gedrückt - Record-Modus wurde beendet")
                End If
            Loop
        Else
            Tab3_BStartStop.Text = "Start Protokoll"
            Application.DoEvents()
        End If
    End Sub
    'Clear Button
    Private Sub Tab3_BClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab3_BClear.Click
        ' Removes every row, so counts start again from 1 for the frames seen next.
        Tab3_List.Rows.Clear()  ' ab der Zeile Löschen
    End Sub

    Private Sub Tab4_Init()
        ' Indexes 0 to 63 hold the 64 label and field pairs; ShowDataFields relies on both arrays
        ' being filled before it runs.
        ReDim Tab4_LD(64), Tab4_ND(64)

        ' Felddimension von LD/ND je +1 wegen Null-Index beim ersten Element
        Dim iMaxDataFieldCount_Y As Integer = 7 + 1, iMaxDataFieldCount_X As Integer = 7 + 1

        Dim iFieldTopY As Integer = Me.GroupBox3.Top + 6, iFieldLeftX As Integer = Me.Tab4_Nid.Right + 10
        ' idX spreads eight columns over half the width to the right of Tab4_Nid, and idY spreads
        ' eight rows from the group box top to the bottom of Tab4_Ndlc.
        Dim idX As Integer = CInt((Me.TabTmit.Width - iFieldLeftX) / 2 / (iMaxDataFieldCount_X - 1))
        Dim idY As Integer = CInt(((Me.Tab4_Ndlc.Bottom - iFieldTopY) / (iMaxDataFieldCount_Y - 1)))

        For ln As Integer = 0 To 63
            Tab4_LD(ln) = New System.Windows.Forms.Label()
            Tab4_LD(ln).Text = "D" & (ln + 1).ToString & ":"
            Tab4_LD(ln).Width = 28
            Tab4_LD(ln).Height = 40
            ' There are eight fields per row: field ln sits in column ln Mod 8 and row ln \ 8, so
            ' D11 (ln 10) is in the third column of the second row.
            Tab4_LD(ln).Left = iFieldLeftX + ((ln Mod iMaxDataFieldCount_X) * idX)
            Tab4_LD(ln).Top = iFieldTopY + ((ln \ iMaxDataFieldCount_Y) * idY)
            Tab4_LD(ln).Visible = False
            Me.TabTmit.Controls.Add(Me.Tab4_LD(ln))

            Tab4_ND(ln) = New System.Windows.Forms.NumericUpDown()
            Tab4_ND(ln).Width = 39
            Tab4_ND(ln).Height = 30
            Tab4_ND(ln).Left = Tab4_LD(ln).Left + Tab4_LD(ln).Width + 3
            Tab4_ND(ln).Top = Tab4_LD(ln).Top - 3
            Tab4_ND(ln).Visible = False
            Tab4_ND(ln).Minimum = 0
            Tab4_ND(ln).Maximum = 255
            Tab4_ND(ln).Value = 0
            ' Each field holds one byte, entered and shown in hex, and stays hidden until
            ' ShowDataFields reveals it.
            Tab4_ND(ln).Hexadecimal = True
            Tab4_ND(ln).TextAlign = HorizontalAlignment.Right
            Me.TabTmit.Controls.Add(Me.Tab4_ND(ln))

        Next
    End Sub

    Private Sub Tab4_BTmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab4_BTmit.Click
        Dim SendByte(8) As Integer
        SendByte(0) = CInt(CLng(Me.Tab4_Nid.Value) And &HFF)
        SendByte(1) = CInt((CLng(Me.Tab4_Nid.Value) >> 8) And &H7)
        SendByte(2) = &H0
        ' Bit 11 of a base ID goes to bit 5 of byte 3. Example: ID &H9A5 gives byte 0 = &HA5, byte 1
        ' = &H01, byte 3 = &H20.
        SendByte(3) = CInt((CLng(Me.Tab4_Nid.Value) >> 6) And &H20)
        ' An extended ID (29 bits) sends its bits 18 to 28 in the places of ID bits 0 to 10 and
        ' its bits 0 to 17 from bit 3 of byte 1 to bit 4 of byte 3. Example: ID &H18FEF100 gives
        ' bytes 0 to 3 = &H3F, &H06, &H88, &H17.
        If Me.Tab4_RExtID.Checked = True Then
            SendByte(0) = CInt((CLng(Me.Tab4_Nid.Value) >> 18) And &HFF)
            SendByte(1) = CInt(((CLng(Me.Tab4_Nid.Value) >> 26) And &H7) Or ((CLng(Me.Tab4_Nid.Value) << 3) And &HF8))
            SendByte(2) = CInt((CLng(Me.Tab4_Nid.Value) >> 5) And &HFF)
            SendByte(3) = CInt((CLng(Me.Tab4_Nid.Value) >> 13) And &H1F)
        End If

        ' Byte 4 uses the bit layout the record loop reads from a header's first byte: the DLC in
        ' the low nibble, &H10 for an extended ID, &H20 for a remote frame, and both &H40 and &H80
        ' for CAN FD.
        SendByte(4) = CInt(Me.Tab4_Ndlc.Value)

        If Me.Tab4_RExtID.Checked = True Then SendByte(4) = (SendByte(4) Or &H10)
        If Me.Tab4_RRemFrm.Checked = True Then SendByte(4) = (SendByte(4) Or &H20)
        If Me.Tab4_RCANFD.Checked = True Then
            SendByte(4) = (SendByte(4) Or &H80)
            SendByte(4) = (SendByte(4) Or &H40)
        End If

        SendByte(5) = 0
        SendByte(6) = 0
        SendByte(7) = 0

        ' Each value becomes one character, so the header goes out as eight characters, with bytes
        ' 5 to 7 always zero.
        Dim CanSendData As String = ""
        For ln As Integer = 0 To 7
            CanSendData += Chr(SendByte(ln))
        Next
        UARTSend(CanSendData)

        ' The first reply byte gives the number of data bytes to send. Up to 64 are taken in order
        ' from the hex fields, whether they are visible or not, and a larger reply sends nothing
        ' more.
        Dim ReturnsC As String = WaitForUARTReturn(1)
        Dim iRSize As Integer = Asc(Mid$(ReturnsC, 1, 1))
        If iRSize <= &H40 Then
            CanSendData = ""
            For ln As Integer = 0 To iRSize - 1
                CanSendData += Chr(CInt(Me.Tab4_ND(ln).Value))
            Next
            UARTSend(CanSendData)
        End If
    End Sub

    ''' <summary>
    ''' Both branches are the same because ShowDataFields itself checks Tab4_RCAN20 to choose
    ''' between the 2.0 and FD lengths. Nothing happens until initialized is True.
    ''' </summary>
    Private Sub Tab4_RCAN20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab4_RCAN20.CheckedChanged
        If initialized = True Then
            If Me.Tab4_RCAN20.Checked = True Then
                ShowDataFields(CInt(Me.Tab4_Ndlc.Value))
            Else
                ShowDataFields(CInt(Me.Tab4_Ndlc.Value))
            End If
        End If
    End Sub

    Private Sub Tab4_RBaseID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab4_RBaseID.CheckedChanged
        If initialized = True Then
            If Me.Tab4_RBaseID.Checked = True Then
                ' The 12-bit range is used for base IDs, whose extra bit goes to byte 3 in the
                ' send handler; otherwise the 29-bit range applies. Lowering Maximum also lowers a
                ' larger current value.
                Me.Tab4_Nid.Maximum = 4095
            Else
                Me.Tab4_Nid.Maximum = 536870911
            End If
        End If
    End Sub

    Private Sub Tab4_RDatFrm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab4_RDatFrm.CheckedChanged
        If initialized = True Then
            If Me.Tab4_RDatFrm.Checked = True Then
                If Me.Tab4_RCAN20.Checked = True Then
                    ShowDataFields(CInt(Me.Tab4_Ndlc.Value))
                Else
                    ShowDataFields(CInt(Me.Tab4_Ndlc.Value))
                End If
            Else
                ' A remote frame carries no data, so all fields are hidden.
                ShowDataFields(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows as many fields as the new DLC allows.
    ''' </summary>
    Private Sub Tab4_Ndlc_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab4_Ndlc.ValueChanged
        If initialized = True Then
            If Me.Tab4_RCAN20.Checked = True Then
                ShowDataFields(CInt(Me.Tab4_Ndlc.Value))
            Else
                ShowDataFields(CInt(Me.Tab4_Ndlc.Value))
            End If
        End If
    End Sub

    Private Sub ShowDataFields(ByVal anz As Integer)
        ' Converts a DLC into a byte count: CAN 2.0 caps it at 8, and CAN FD maps 9 to 15 onto 12,
        ' 16, 20, 24, 32, 48 and 64, as the CAN FD standard defines, while 0 to 8 stay as they
        ' are. Example: DLC 13 in FD mode shows D1 to D32.
        If Me.Tab4_RCAN20.Checked = True Then
            If (anz > 8) Then
                anz = 8
            End If
        ElseIf anz = 9 Then
            anz = 12
        ElseIf anz = 10 Then
            anz = 16
        ElseIf anz = 11 Then
            anz = 20
        ElseIf anz = 12 Then
            anz = 24
        ElseIf anz = 13 Then
            anz = 32
        ElseIf anz = 14 Then
            anz = 48
        ElseIf anz = 15 Then
            anz = 64
        End If

        If anz > 0 Then
            For ln As Integer = 0 To anz - 1
                Tab4_ND(ln).Visible = True
                Tab4_LD(ln).Visible = True
            Next
        End If
        ' Hides the rest up to index 63, so a shorter DLC hides fields left showing by a longer
        ' one.
        For ln As Integer = anz To 63
            Tab4_ND(ln).Visible = False
            Tab4_LD(ln).Visible = False
        Next
    End Sub
End Class
