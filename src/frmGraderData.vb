' Shows the five most recent bin records in a grid and the latest one in status labels. On load,
' the form reads the five rows with the highest BinID from tblBin into a BindingList. That list is
' bound to the grid. RecordGraderData then pushes a new record onto the front of the same list and
' trims it back to five, so the grid refreshes through the binding. LoadGrid must run before
' RecordGraderData, because the list is only created there.
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class frmGraderData
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' show G8 / G5 text depending on settings
        If (Settings.GraderType = "8") Then
            ttGrader.Text = "G8"
        Else
            ttGrader.Text = "G5"
        End If

    End Sub
    Private Sub frmGraderData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadGrid()

        Catch exUnexpected As Exception
            MsgBox(exUnexpected.Message(), MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Shared by LoadGrid and RecordGraderData. It stays Nothing until LoadGrid succeeds, so a
    ''' failed load leaves it unset.
    ''' </summary>
    Private m_blGraderData As BindingList(Of GraderData)

    ''' <summary>
    ''' One grid row; the DisplayName attributes supply the column headers shown by the bound grid.
    ''' </summary>
    Private Class GraderData
        <DisplayName("Bay")> _
        Public Property BinGraderBay() As Integer

        <DisplayName("Bin")> _
        Public Property BinID() As Integer

        <DisplayName("Cnt")> _
        Public Property BinTotalCount() As Integer

        <DisplayName("Pallet")> _
        Public Property BinPalletID() As Long

        Public Sub New(ByVal intBinGraderBay As Integer, ByVal intBinID As Integer, ByVal intBinTotalCount As Integer, ByVal lngBinPalletID As Long)
            MyBase.New()
            BinGraderBay = intBinGraderBay : BinID = intBinID : BinTotalCount = intBinTotalCount : BinPalletID = lngBinPalletID
        End Sub

        ''' <summary>
        ''' Values are converted with CInt and CLng, so a NULL in any of these columns throws here.
        ''' </summary>
        Private Sub New(ByVal drReader As SqlDataReader)
            MyBase.New()

            BinGraderBay = CInt(drReader.Item("BinGraderBay"))
            BinID = CInt(drReader.Item("BinID"))
            BinTotalCount = CInt(drReader.Item("BinTotalCount"))
            BinPalletID = CLng(drReader.Item("BinPalletID"))
        End Sub


        Shared Function LoadTopFive() As BindingList(Of GraderData)
            Dim blReturn As New BindingList(Of GraderData)
            Using sqlConnect As New SqlConnection(g_strConnectionString)
                sqlConnect.Open()
                ' Sorting by BinID descending puts the newest bin at index 0, which matches where
                ' RecordGraderData inserts.
                Dim cmdSelect As String = "SELECT TOP 5 [BinGraderBay], [BinID], [BinTotalCount], [BinPalletID] " _
                                        & "FROM [tblBin] ORDER BY [BinID] DESC"

                Using sqlCommand As New SqlCommand(cmdSelect, sqlConnect), _
                      drUnitReader As SqlDataReader = sqlCommand.ExecuteReader()
                    Try
                        While (drUnitReader.Read())
                            blReturn.Add(New GraderData(drUnitReader))
                        End While
                    Finally
                        drUnitReader.Close()
                    End Try
                End Using
                sqlConnect.Close()
            End Using
            Return blReturn
        End Function
    End Class

    Public Sub LoadGrid()
        m_blGraderData = GraderData.LoadTopFive()
        ugGraderData.DataSource = m_blGraderData
    End Sub

    Public Sub RecordGraderData(ByVal intBinGraderBay As Integer, ByVal intBinID As Integer, ByVal intBinTotalCount As Integer, ByVal lngBinPalletID As Long)
        ' ttBin shows the bay number and ttSerial shows the bin ID.
        ttBin.Text = String.Format("Bin: {0}", intBinGraderBay)
        ttSerial.Text = String.Format("Ser: {0}", intBinID)
        ttCount.Text = String.Format("Cnt: {0}", intBinTotalCount)
        ttPallet.Text = String.Format("Plt: {0}", lngBinPalletID)

        m_blGraderData.Insert(0, New GraderData(intBinGraderBay, intBinID, intBinTotalCount, lngBinPalletID))
        ' only keep the top 5
        While (m_blGraderData.Count > 5)
            m_blGraderData.RemoveAt(5)
        End While
    End Sub

    ''' <summary>
    ''' Shows the band vertically, fits columns to the grid width, and clears the active cell and
    ''' row appearance settings.
    ''' </summary>
    Private Sub ugGraderData_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugGraderData.InitializeLayout

        ugGraderData.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical

        ugGraderData.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        ugGraderData.DisplayLayout.Override.CellAppearance.BackColor = Color.White

        ugGraderData.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugGraderData.DisplayLayout.Override.ActiveRowAppearance.Reset()

        ugGraderData.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.None)

    End Sub
End Class
