' Keeps a one-based record number box and an "of N" label in step with the active row of an
' attached UltraGrid, and lets the user move that row with first, previous, next and last buttons
' or by typing a number. SetGrid must run before the buttons or text box are used, since their
' handlers use m_ugGrid directly. Every route ends in the Index setter, which rewrites the text
' box while m_blnIgnoreEvent stops TextChanged from driving the grid back.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Public Class GridRecordSelector
    Private WithEvents m_ugGrid As UltraGrid 'The grid attached to this record selector
    Private m_blnIgnoreEvent As Boolean = False
    Private m_intCount As Integer = 0
    Private m_intRecordSelected As Integer = 1
    Private m_intIndex As Integer = 0
    Private m_blnShowCount As Boolean = True

    Public Property ShowCount() As Boolean
        Get
            Return m_blnShowCount
        End Get
        Set(ByVal value As Boolean)
            m_blnShowCount = value
            Me.lblCount.Visible = m_blnShowCount
        End Set
    End Property

    Private Property Index() As Integer
        Get
            Return m_intIndex
        End Get
        Set(ByVal value As Integer)
            m_intIndex = value

            'reset record selected and update record selected text
            m_intRecordSelected = m_intIndex + 1
            ' Writing Text raises TextChanged, and the flag keeps that handler from reparsing the
            ' number and reactivating the row.
            m_blnIgnoreEvent = True
            Me.txtRecordSelected.Text = m_intRecordSelected
            m_blnIgnoreEvent = False
        End Set
    End Property

    Private Property Count() As Integer
        Get
            Return m_intCount
        End Get
        Set(ByVal value As Integer)
            m_intCount = value
            ' Count is assigned only in SetGrid, so the label shows the row count at that call,
            ' e.g. "of 12".
            Me.lblCount.Text = "of " & m_intCount
        End Set
    End Property

    Private Sub GridRecordSelector_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Index = 0
    End Sub

    Sub SetGrid(ByRef ugGrid As UltraGrid)
        m_ugGrid = ugGrid

        Me.Count = m_ugGrid.Rows.Count

        If Not m_ugGrid.ActiveRow Is Nothing Then
            ' VisibleIndex is zero-based, so a row at visible index 4 shows as record 5.
            Me.index = m_ugGrid.ActiveRow.VisibleIndex
        End If
    End Sub

    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        ' ActiveRow is read again after the action because the grid may have no row to activate;
        ' the AfterRowActivate handler also sets the same index.
        m_ugGrid.PerformAction(UltraGridAction.FirstRowInGrid)
        If Not m_ugGrid.ActiveRow Is Nothing Then
            Me.index = m_ugGrid.ActiveRow.VisibleIndex
        End If
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        m_ugGrid.PerformAction(UltraGridAction.AboveRow)
        If Not m_ugGrid.ActiveRow Is Nothing Then
            Me.index = m_ugGrid.ActiveRow.VisibleIndex
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        m_ugGrid.PerformAction(UltraGridAction.BelowRow)
        If Not m_ugGrid.ActiveRow Is Nothing Then
            Me.index = m_ugGrid.ActiveRow.VisibleIndex
        End If
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        m_ugGrid.PerformAction(UltraGridAction.LastRowInGrid)
        If Not m_ugGrid.ActiveRow Is Nothing Then
            Me.index = m_ugGrid.ActiveRow.VisibleIndex
        End If
    End Sub

    Private Sub txtRecordSelected_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRecordSelected.TextChanged
        Dim intIndex As Integer

        If Not m_blnIgnoreEvent AndAlso m_ugGrid.Rows.Count > 0 Then
            If IsNumeric(Me.txtRecordSelected.Text) Then
                ' CInt rounds a decimal entry, so "2.6" selects record 3. Entries with no
                ' visible row are ignored.
                intIndex = CInt(Me.txtRecordSelected.Text)
                ' Converts the typed one-based number to a visible index, so entering 3 targets
                ' visible index 2; 0 or a negative entry gives an index below zero and is skipped.
                intIndex -= 1
                If intIndex >= 0 AndAlso Not m_ugGrid.Rows.GetRowAtVisibleIndex(intIndex) Is Nothing Then
                    Me.index = intIndex
                    ' Activating the row raises AfterRowActivate, which sets Index again to the
                    ' same value.
                    m_ugGrid.Selected.Rows.Clear()
                    m_ugGrid.ActiveRow = m_ugGrid.Rows.GetRowAtVisibleIndex(Me.index)
                End If
            End If
        End If
    End Sub

    Private Sub m_ugGrid_AfterRowActivate(sender As System.Object, e As System.EventArgs) Handles m_ugGrid.AfterRowActivate
        If Not m_ugGrid.ActiveRow Is Nothing Then
            Me.index = m_ugGrid.ActiveRow.VisibleIndex
        End If
    End Sub

End Class
