' Main window of a serial-port tool, built as a designer partial class around an MSComm control
' whose events this form can handle. Shared state sits in plain fields: the received text buffer,
' the connection and initialization flags, a marker flag, and control arrays for the first and
' fourth tabs. InitializeComponent must run before any designer-declared control is used. Declared
' controls cover baud-rate selection, a results grid, and a transmit tab with ID, DLC and
' frame-type options.
Imports MSCommLib       'Bibliothek für serielle Schnittstelle
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets handlers bind to MSComm1 with a Handles clause; the object is created as a
    ''' field initializer, so it exists before the constructor runs InitializeComponent.
    ''' </summary>
    Private WithEvents MSComm1 As MSCommLib.MSComm = New MSCommLib.MSCommClass 'serielle Verbindung
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so appending to it or checking its length
    ''' needs no null test first.
    ''' </summary>
    Dim Inputstr As String = ""
    ''' <summary>
    ''' Left uninitialized, so it starts as False like initialized below.
    ''' </summary>
    Dim connected As Boolean               'RS232 ready
    Dim initialized As Boolean = False
    Dim SetMark As Boolean                 'Marker-Flag

    '____variables für 1-byte-control____
    Dim Tab1_TB() As TextBox          'Temp Text-Array
    Dim Tab1_PB() As PictureBox       'TEmp Pic-Array
    Dim Tab1_LB() As Label               'Temp LabelArray
    ''' <summary>
    ''' Default first ID byte is 32 until it is changed.
    ''' </summary>
    Dim Tab1_SID As Integer = 32        '1.Byte of Message-ID

    Dim Tab4_ND() As NumericUpDown
    Dim Tab4_LD() As Label

    ''' <summary>
    ''' No designer control field below is set until InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' components stays Nothing if the designer never created a container, hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Tab2_BClear As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FDF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BRS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RTR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DLC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TabTmit As System.Windows.Forms.TabPage
    Friend WithEvents Tab4_BTmit As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Tab4_Nid As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Tab4_RCAN20 As System.Windows.Forms.RadioButton
    Friend WithEvents Tab4_RCANFD As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Tab4_RRemFrm As System.Windows.Forms.RadioButton
    Friend WithEvents Tab4_RDatFrm As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tab4_RExtID As System.Windows.Forms.RadioButton
    Friend WithEvents Tab4_RBaseID As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Tab4_Ndlc As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Tab0_Cfdbaud As System.Windows.Forms.ComboBox
    Friend WithEvents Tab0_Cbsbaud As System.Windows.Forms.ComboBox
    Friend WithEvents Tab0_Bfixbaud As System.Windows.Forms.Button
    Friend WithEvents Tab0_Bsetbaud As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Tab0_Breadbaud As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label

End Class
