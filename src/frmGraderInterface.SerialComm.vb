' Runs a serial link to a Scanvaegt device and fills the form's lookup combo boxes.
' InitializeSerialComm copies the saved port settings onto SerialComm, and OpenSerialComm and
' CloseSerialComm switch the port on and off. Incoming text arrives through
' SerialComm_DataReceived on a worker thread and goes to RXDChar. RXDChar appends it to the shared
' buffer strRXDString, answers any ENQ with an ACK, and passes the first complete ETX-terminated
' frame to Process_SCANVAEGT_RXD_Data. All user-interface updates made from that path go through
' BeginInvoke, and each processed frame refreshes SheetsForm.
Imports Infragistics.Win

Partial Public Class frmGraderInterface
    Inherits Form

#Region "Controls Initialization"

#End Region

#Region "Properties"
    Public Property SheetID As Long
    Public Property SheetDate As Date
    ''' <summary>
    ''' Optional link back to the sheets form; when it is set, RXDChar asks it to refresh after
    ''' every processed frame.
    ''' </summary>
    Public Property SheetsForm As frmSheets
    ''' <summary>
    ''' Filled by SetCombos; this one Destinations table is bound to all nine destination combo
    ''' boxes.
    ''' </summary>
    Private Property Destinations As DataTable
    Private Property Products As DataTable
    Private Property Boats As DataTable
    Private Property Species As DataTable
#End Region

    Private Sub LogEvent(strMsg As String)
        ' Does nothing unless GraderDebug is on; BeginInvoke is needed because RXDChar calls this
        ' from the DataReceived worker thread, and assigning Text replaces the earlier content, so
        ' the box holds just the newest message.
        If Settings.GraderDebug Then Me.BeginInvoke(Sub()
                                                        txtEventWindow.Text = System.Environment.NewLine & strMsg
                                                        txtEventWindow.ScrollToCaret()
                                                    End Sub)
    End Sub

#Region "Communication Interface"

    Public Function SaveCommSettings()
        On Error GoTo Err_Trap

        MsgBox("Serial Communication Settings Was Saved Successfuly", vbOKOnly, "Seafood Management System")

        Exit Function

Err_Trap:
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "mdlSerialCommunication.SaveCommSettings")
        Exit Function
    End Function

    Public Function LoadCommSettings() As Boolean
        On Error GoTo Err_Trap

        ' Copies the saved settings into the shared fields that InitializeSerialComm applies to
        ' the port; if anything here throws, the function ends without reaching Return True and
        ' yields False.
        strSerialCommPort = Settings.SerialCommPort
        intSerialCommBaud = Settings.SerialCommBaud
        intSerialCommDataBit = Settings.SerialCommDataBit
        intSerialCommParity = Settings.SerialCommParity
        intSerialCommHandshaking = Settings.SerialCommHandshaking

        LogEvent("Comm settings loaded")

        Return True
        Exit Function
Err_Trap:
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "mdlSerialCommunication.LoadCommSettings")
        Exit Function
    End Function

    Public Function TXDString(strString As String) As Boolean
        On Error GoTo Err_Trap

        ' After a successful write the receive buffer is emptied, so any partial frame collected
        ' before this send is dropped; on an error the function returns False.
        SerialComm.Write(strString)
        strRXDString = ""

        TXDString = True

        Exit Function
Err_Trap:
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "mdlSerialCommunication.TXDString")
        Exit Function
    End Function

    Public Function RXDString() As String
        Dim s As String
        s = ""
        Try
            ' ReadLine blocks until the port's NewLine text arrives or the read times out; any
            ' text already buffered by RXDChar is put in front, and a failure returns an empty
            ' string.
            s = strRXDString & SerialComm.ReadLine
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "mdlSerialCommunication.RXDString")
        End Try

        Return s
    End Function

    Public Sub CloseSerialComm()
        On Error GoTo Err_Trap
        ' The IsOpen guards here and in OpenSerialComm make repeated calls harmless.
        If SerialComm.IsOpen = False Then Exit Sub
        SerialComm.Close()
        LogEvent("Serial Closed")
        Exit Sub

Err_Trap:
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "mdlSerialCommunication.CloseSerialComm")
    End Sub

    Public Sub OpenSerialComm()
        On Error GoTo Err_Trap

        If SerialComm.IsOpen = True Then Exit Sub
        SerialComm.Open()

        LogEvent("Serial Open")

        Exit Sub
Err_Trap:
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "mdlSerialCommunication.OpenSerialComm")
    End Sub

    Public Sub InitializeSerialComm()
        On Error GoTo Err_Trap
        ' Port settings are applied only after they load; a False result leaves SerialComm
        ' unchanged.
        If LoadCommSettings() = False Then Exit Sub

        With SerialComm
            ' These values must be set before OpenSerialComm is called; if one assignment throws,
            ' the remaining ones are skipped and the error is shown.
            .PortName = strSerialCommPort
            .Handshake = intSerialCommHandshaking
            .Parity = intSerialCommParity
            .DataBits = intSerialCommDataBit
            .BaudRate = intSerialCommBaud
            ' A threshold of 1 raises DataReceived as soon as at least one byte is waiting, so
            ' RXDChar may receive a frame split across several calls.
            .ReceivedBytesThreshold = 1
        End With
        LogEvent("Initialized Serial Comm")
        Exit Sub
Err_Trap:
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "mdlSerialCommunication.InitializeSerialComm")
    End Sub

    ''' <summary>
    ''' Takes the text read from the port (strtemp), buffers it and handles any ENQ and the first
    ''' complete frame in the buffer.
    ''' </summary>
    Friend Sub RXDChar(strtemp As String)
        Try
            strRXDString &= strtemp

            If strtemp.Contains(Chr(intSCANVAEGT_ENQ)) Then
                LogEvent("Recieved ENQ")
                ' The ACK goes out through TXDString, which empties strRXDString, so the text just
                ' appended is cleared and the frame check below sees only what arrives after the
                ' ENQ.
                Call Send_SCANVAEGT_ACK()
                LogEvent("Sent ACK")
            End If

            If strRXDString.Contains(Chr(intSCANVAEGT_ETX)) AndAlso strRXDString.Contains(Chr(intSCANVAEGT_ETX)) Then
                Dim strData As String

                ' Cuts from the start of the buffer up to and including the first ETX. For
                ' example, a buffer of STX A B ETX STX C gives IndexOf = 3 and a four-character
                ' frame STX A B ETX, while STX C stays buffered. Only one frame is handled per
                ' call.
                strData = strRXDString.Substring(0, strRXDString.IndexOf(Chr(intSCANVAEGT_ETX)) + 1)
                strRXDString = strRXDString.Remove(0, strData.Length)
                Process_SCANVAEGT_RXD_Data(strData)

                LogEvent("Data Processed")

                ' The null check runs on the UI thread when the delegate executes, not at queue
                ' time.
                Me.BeginInvoke(Sub()
                                   If SheetsForm IsNot Nothing Then SheetsForm.RefreshSheets()
                               End Sub)
            End If
        Catch ex As Exception
            ' Errors are shown by appending to the event window, regardless of GraderDebug.
            Me.BeginInvoke(Sub()
                               txtEventWindow.AppendText(Environment.NewLine & ex.Message)
                           End Sub)
        End Try
    End Sub

    Public Sub ClearInputBuffer()
        On Error GoTo Err_Trap

        With SerialComm
            ' Clears only the driver's buffers; text already moved into strRXDString stays there.
            .DiscardInBuffer()
            .DiscardOutBuffer()
        End With

        Exit Sub
Err_Trap:
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "mdlSerialCommunication.ClearInputBuffer")
    End Sub

    Public Sub Send_SCANVAEGT_ACK()
        On Error GoTo Err_Trap

        Call TXDString(Chr(intSCANVAEGT_ACK))

        Exit Sub
Err_Trap:
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "mdlSerialCommunication.Send_SCANVAEGT_ACK")
    End Sub

    Public Sub Send_SCANVAEGT_NAK()
        On Error GoTo Err_Trap

        Call TXDString(Chr(intSCANVAEGT_NAK))

        Exit Sub
Err_Trap:
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "mdlSeafoodManagementSystem.Send_SCANVAEGT_NAK")
    End Sub

    Public Function Check_SCANVAEGT_Packet(strPacket As String) As String
        ' Finds the first STX and then the first ETX after it, so an ETX that comes before the STX
        ' is ignored. For example, x x STX a b ETX y gives STX at 2 and ETX at 5, and Substring(2,
        ' 4) returns STX a b ETX. It returns an empty string when either marker is missing.
        Dim STXPosition As Integer = strPacket.IndexOf(Chr(intSCANVAEGT_STX))
        If STXPosition >= 0 Then
            ' STX found, search for ETX from STX position onwards
            Dim ETXPosition As Integer = strPacket.IndexOf(Chr(intSCANVAEGT_ETX), STXPosition + 1)
            If ETXPosition >= 0 Then
                ' ETX found after STX, extract the packet
                Return strPacket.Substring(STXPosition, ETXPosition - STXPosition + 1)
            End If
        End If
        Return String.Empty ' No packet found
    End Function

#End Region

    Private Sub SerialComm_DataReceived(sender As Object, e As IO.Ports.SerialDataReceivedEventArgs) Handles SerialComm.DataReceived
        ' DataReceived is raised on a worker thread, not the UI thread. The text read from the port
        ' goes to RXDChar; a failed read is reported as RXDChar reports its own errors.
        Try
            ' ReadExisting returns whatever characters are waiting, which may be part of a frame
            ' or several frames.
            Call RXDChar(SerialComm.ReadExisting())
        Catch ex As Exception
            Me.BeginInvoke(Sub()
                               txtEventWindow.AppendText(Environment.NewLine & ex.Message)
                           End Sub)
        End Try
    End Sub

    Private Sub SetCombos()
        Try
            ' All four tables are loaded before any binding, so if a query fails, the combo boxes
            ' stay unbound and the error box is shown.
            Boats = clsDbGeneral.GetDataTable(qryBoats)
            Products = clsDbGeneral.GetDataTable(qryProducts)
            Species = clsDbGeneral.GetDataTable(qrySpecies2)
            Destinations = clsDbGeneral.GetDataTable(qryDestinations2)

            With cmbBoat
                .DataSource = Boats
                .DisplayMember = "ID"
                .ValueMember = "ID"
                ' The handlers are added without being removed first, so each further call to
                ' SetCombos attaches SelectAllOnEnter once more to every combo box.
                AddHandler .Enter, AddressOf SelectAllOnEnter
            End With

            With cmbProduct
                .DataSource = Products
                .DisplayMember = "ID"
                .ValueMember = "ID"
                AddHandler .Enter, AddressOf SelectAllOnEnter
            End With

            With cmbSpecies
                .DataSource = Species
                .DisplayMember = "ID"
                .ValueMember = "ID"
                AddHandler .Enter, AddressOf SelectAllOnEnter
            End With

            With cmbDestination1
                .DataSource = Destinations
                .DisplayMember = "ID"
                .ValueMember = "ID"
                AddHandler .Enter, AddressOf SelectAllOnEnter
            End With

            With cmbDestination2
                .DataSource = Destinations
                .DisplayMember = "ID"
                .ValueMember = "ID"
                AddHandler .Enter, AddressOf SelectAllOnEnter
            End With

            With cmbDestination3
                .DataSource = Destinations
                .DisplayMember = "ID"
                .ValueMember = "ID"
                AddHandler .Enter, AddressOf SelectAllOnEnter
            End With

            With cmbDestination4
                .DataSource = Destinations
                .DisplayMember = "ID"
                .ValueMember = "ID"
                AddHandler .Enter, AddressOf SelectAllOnEnter
            End With

            With cmbDestination5
                .DataSource = Destinations
                .DisplayMember = "ID"
                .ValueMember = "ID"
                AddHandler .Enter, AddressOf SelectAllOnEnter
            End With

            With cmbDestination6
                .DataSource = Destinations
                .DisplayMember = "ID"
                .ValueMember = "ID"
                AddHandler .Enter, AddressOf SelectAllOnEnter
            End With

            With cmbDestination7
                .DataSource = Destinations
                .DisplayMember = "ID"
                .ValueMember = "ID"
                AddHandler .Enter, AddressOf SelectAllOnEnter
            End With

            With cmbDestination8
                .DataSource = Destinations
                .DisplayMember = "ID"
                .ValueMember = "ID"
                AddHandler .Enter, AddressOf SelectAllOnEnter
            End With

            With cmbDestination9
                .DataSource = Destinations
                .DisplayMember = "ID"
                .ValueMember = "ID"
                AddHandler .Enter, AddressOf SelectAllOnEnter
            End With
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmGraderInterface.SetCombos")
        End Try
    End Sub


End Class
