' Declares the controls and serial-communication members of a Windows Forms grader form, split
' across partial class declarations. Per-bin check boxes, numbered destination labels and several
' text boxes form the on-screen part, with a rich text box acting as an event window. A SerialPort
' field, control-character constants, a buffer size and public port-setting fields make up the
' communication part, all kept as members so any code holding the form can reach them.
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmGraderInterface
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    'Interface prompting
    Friend WithEvents chkBin8RndWeight As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Bins run from 1 to 8, each with its own check box of the same kind, declared in descending
    ''' order.
    ''' </summary>
    Friend WithEvents chkBin7RndWeight As System.Windows.Forms.CheckBox
    Friend WithEvents chkBin6RndWeight As System.Windows.Forms.CheckBox
    Friend WithEvents chkBin5RndWeight As System.Windows.Forms.CheckBox
    Friend WithEvents chkBin4RndWeight As System.Windows.Forms.CheckBox
    Friend WithEvents chkBin3RndWeight As System.Windows.Forms.CheckBox
    Friend WithEvents chkBin2RndWeight As System.Windows.Forms.CheckBox
    Friend WithEvents chkBin1RndWeight As System.Windows.Forms.CheckBox
    Friend WithEvents txtLabelSizes As System.Windows.Forms.TextBox
    Friend WithEvents UltraLabel33 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel32 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtLabelNote As System.Windows.Forms.TextBox
    Friend WithEvents txtOffsetWeight As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecies As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblProduct As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBoat As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' Destination labels run from 1 to 9, one more than the bin check boxes.
    ''' </summary>
    Friend WithEvents lblDestination8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestination7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestination6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestination5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestination4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestination3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestination2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestination1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestination9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtEventWindow As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' WithEvents lets methods handle this port's events through Handles clauses.
    ''' </summary>
    Friend WithEvents SerialComm As System.IO.Ports.SerialPort

    'Instances

    'GraderData

    'Declare serial communication constants
    Public Const intSerialCommBufferSize As Integer = 256
    ''' <summary>
    ''' Each value is the ASCII code of the control character its name ends with: STX 2, ETX 3, ENQ
    ''' 5, ACK 6, NAK 21.
    ''' </summary>
    Public Const intSCANVAEGT_STX As Integer = 2
    Public Const intSCANVAEGT_ETX As Integer = 3
    Public Const intSCANVAEGT_ENQ As Integer = 5
    Public Const intSCANVAEGT_ACK As Integer = 6
    Public Const intSCANVAEGT_NAK As Integer = 21

    'Declare serial communication variables
    Public strSerialCommPort As String
    ''' <summary>
    ''' These are plain public fields, so any code holding the form can read or overwrite them.
    ''' </summary>
    Public intSerialCommBaud As Integer
    Public intSerialCommDataBit As Integer
    Public intSerialCommParity As Integer
    Public intSerialCommHandshaking As Integer   'RTS 2 CTS
    Public intSerialCommErrorFlag As Integer
    Public blnSerialCommErrorFlag As Boolean
    ''' <summary>
    ''' Both strings start as Nothing until assigned.
    ''' </summary>
    Public strTXDString, strRXDString As String

End Class
