' Stand-in for Infragistics.Win.UltraWinGrid.UltraCombo (Infragistics WinForms): a drop-down over the
' rows of its DataSource, on a plain ComboBox. It lists each row's DisplayMember; Value is the selected
' row's ValueMember (Nothing when none is selected); SelectedRow gives the whole data row; ValueChanged
' is raised when the value changes, by the user or by code; a typed text that is not in the list raises
' ItemNotInList when the focus leaves. As a grid column's ValueList it maps stored values to shown
' text. It works without a parent (value-list combos are never put on a form).
Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraCombo
        Inherits ComboBox
        Implements IValueList, System.ComponentModel.ISupportInitialize

        Public Event ValueChanged As EventHandler
        Public Event ItemNotInList As EventHandler(Of Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs)

        Private ReadOnly m_Layout As New UltraGridLayout(Nothing)
        Private m_Appearance As Infragistics.Win.Appearance
        Private m_DataSource As Object
        Private m_List As IList
        Private m_ValueMember As String = ""
        Private m_DisplayMember As String = ""
        Private m_Value As Object
        Private m_Updating As Boolean

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ' The layout of the drop-down's columns (stored; the list shows the DisplayMember only).
        Public ReadOnly Property DisplayLayout As UltraGridLayout
            Get
                Return m_Layout
            End Get
        End Property

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                If m_Appearance Is Nothing Then m_Appearance = New Infragistics.Win.Appearance()
                Return m_Appearance
            End Get
            Set(value As Infragistics.Win.Appearance)
                m_Appearance = value
            End Set
        End Property

        ' A DataTable, DataView or other bindable list; its rows fill the list.
        Public Shadows Property DataSource As Object
            Get
                Return m_DataSource
            End Get
            Set(value As Object)
                If TypeOf m_List Is System.ComponentModel.IBindingList Then RemoveHandler CType(m_List, System.ComponentModel.IBindingList).ListChanged, AddressOf List_Changed
                m_DataSource = value
                m_List = Nothing
                Dim aBand As UltraGridBand = m_Layout.Bands(0)
                aBand.Columns.Clear()
                aBand.DisplayOrder.Clear()
                If value IsNot Nothing Then
                    m_List = UltraGrid.ResolveList(value)
                    For Each pdProperty As System.ComponentModel.PropertyDescriptor In UltraGrid.ItemProperties(m_List)
                        Dim aColumn As New UltraGridColumn(aBand, pdProperty.Name, pdProperty.PropertyType)
                        aBand.Columns.Add(aColumn)
                        aBand.DisplayOrder.Add(aColumn)
                    Next
                    If TypeOf m_List Is System.ComponentModel.IBindingList Then AddHandler CType(m_List, System.ComponentModel.IBindingList).ListChanged, AddressOf List_Changed
                End If
                FillItems()
            End Set
        End Property

        Public Shadows Property ValueMember As String
            Get
                Return m_ValueMember
            End Get
            Set(value As String)
                m_ValueMember = If(value, "")
                FillItems()
            End Set
        End Property

        Public Shadows Property DisplayMember As String
            Get
                Return m_DisplayMember
            End Get
            Set(value As String)
                m_DisplayMember = If(value, "")
                FillItems()
            End Set
        End Property

        ' The selected row's ValueMember, or Nothing when no row is selected. Setting Nothing, "" or
        ' DBNull clears the selection; setting a value selects the row holding it.
        Public Property Value As Object
            Get
                Return m_Value
            End Get
            Set(value As Object)
                If value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                    SetSelection(-1, Nothing, "")
                Else
                    Dim intIndex As Integer = FindValue(value)
                    If intIndex >= 0 Then
                        SetSelection(intIndex, ItemValue(intIndex), ItemText(intIndex))
                    Else
                        SetSelection(-1, value, value.ToString())
                    End If
                End If
            End Set
        End Property

        ' The selected data row (all its columns), or Nothing.
        Public ReadOnly Property SelectedRow As UltraGridRow
            Get
                If m_List Is Nothing OrElse Me.SelectedIndex < 0 OrElse Me.SelectedIndex >= m_List.Count Then Return Nothing
                Return New UltraGridRow(Nothing, m_Layout.Bands(0), m_List(Me.SelectedIndex), Me.SelectedIndex)
            End Get
        End Property

        Private Sub List_Changed(sender As Object, e As System.ComponentModel.ListChangedEventArgs)
            If e.ListChangedType = System.ComponentModel.ListChangedType.Reset OrElse e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded OrElse e.ListChangedType = System.ComponentModel.ListChangedType.ItemDeleted Then FillItems()
        End Sub

        ' Refills the list from the rows and selects the current value's row again.
        Private Sub FillItems()
            m_Updating = True
            Try
                Me.Items.Clear()
                If m_List IsNot Nothing Then
                    For intIndex As Integer = 0 To m_List.Count - 1
                        Me.Items.Add(ItemText(intIndex))
                    Next
                End If
            Finally
                m_Updating = False
            End Try
            If m_Value IsNot Nothing Then
                Dim intIndex As Integer = FindValue(m_Value)
                If intIndex >= 0 Then SetSelection(intIndex, ItemValue(intIndex), ItemText(intIndex))
            End If
        End Sub

        Private Function Field(intIndex As Integer, strMember As String) As Object
            If String.IsNullOrEmpty(strMember) Then Return m_List(intIndex)
            Dim drvRow As DataRowView = TryCast(m_List(intIndex), DataRowView)
            If drvRow IsNot Nothing Then Return drvRow(strMember)
            Dim pdProperty As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(m_List(intIndex)).Find(strMember, True)
            If pdProperty Is Nothing Then Return Nothing
            Return pdProperty.GetValue(m_List(intIndex))
        End Function

        Private Function ItemValue(intIndex As Integer) As Object
            Return Field(intIndex, If(m_ValueMember <> "", m_ValueMember, m_DisplayMember))
        End Function

        Private Function ItemText(intIndex As Integer) As String
            Dim objText As Object = Field(intIndex, If(m_DisplayMember <> "", m_DisplayMember, m_ValueMember))
            If objText Is Nothing OrElse IsDBNull(objText) Then Return ""
            Return objText.ToString()
        End Function

        Private Shared Function SameValue(objA As Object, objB As Object) As Boolean
            If objA Is Nothing OrElse objB Is Nothing OrElse IsDBNull(objA) OrElse IsDBNull(objB) Then Return False
            If Object.Equals(objA, objB) Then Return True
            If IsNumeric(objA) AndAlso IsNumeric(objB) Then
                Try
                    Return CDec(objA) = CDec(objB)
                Catch ex As Exception
                End Try
            End If
            Return String.Equals(objA.ToString(), objB.ToString(), StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function FindValue(objValue As Object) As Integer
            If m_List Is Nothing Then Return -1
            For intIndex As Integer = 0 To m_List.Count - 1
                If SameValue(ItemValue(intIndex), objValue) Then Return intIndex
            Next
            Return -1
        End Function

        Private Function FindText(strText As String) As Integer
            If m_List Is Nothing Then Return -1
            For intIndex As Integer = 0 To m_List.Count - 1
                If String.Equals(ItemText(intIndex), strText, StringComparison.OrdinalIgnoreCase) Then Return intIndex
            Next
            Return -1
        End Function

        ' Shows the row (or text) and raises ValueChanged when the value differs from before.
        Private Sub SetSelection(intIndex As Integer, objValue As Object, strText As String)
            Dim objOld As Object = m_Value
            m_Updating = True
            Try
                If intIndex < Me.Items.Count Then Me.SelectedIndex = intIndex
                If Me.Text <> strText Then Me.Text = strText
            Finally
                m_Updating = False
            End Try
            m_Value = objValue
            If Not (Object.Equals(objOld, objValue) OrElse SameValue(objOld, objValue)) Then OnValueChanged(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnValueChanged(e As EventArgs)
            RaiseEvent ValueChanged(Me, e)
        End Sub

        ' A row picked from the list.
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If m_Updating OrElse Me.SelectedIndex < 0 Then Exit Sub
            SetSelection(Me.SelectedIndex, ItemValue(Me.SelectedIndex), ItemText(Me.SelectedIndex))
        End Sub

        ' Text typed or bound (DataBindings "Text"): the row showing that text is selected.
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If m_Updating Then Exit Sub
            Dim intIndex As Integer = FindText(Me.Text)
            If intIndex >= 0 Then
                If intIndex <> Me.SelectedIndex OrElse Not SameValue(m_Value, ItemValue(intIndex)) Then SetSelection(intIndex, ItemValue(intIndex), Me.Text)
            ElseIf Me.Text = "" Then
                SetSelection(-1, Nothing, "")
            End If
        End Sub

        ' A text that is not in the list raises ItemNotInList; RetainFocus keeps the focus here.
        Protected Overrides Sub OnValidating(e As System.ComponentModel.CancelEventArgs)
            MyBase.OnValidating(e)
            If Me.Text <> "" AndAlso FindText(Me.Text) < 0 Then
                Dim eNotInList As New Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs()
                RaiseEvent ItemNotInList(Me, eNotInList)
                If eNotInList.RetainFocus Then e.Cancel = True
            End If
        End Sub

        ' The texts of the list, for a grid cell's editor.
        Friend Function ItemTexts() As String()
            Dim lstTexts As New List(Of String)
            If m_List IsNot Nothing Then
                For intIndex As Integer = 0 To m_List.Count - 1
                    lstTexts.Add(ItemText(intIndex))
                Next
            End If
            Return lstTexts.ToArray()
        End Function

        ' Raised for a grid cell that uses this combo as its value list.
        Friend Sub RaiseItemNotInList(e As Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs)
            RaiseEvent ItemNotInList(Me, e)
        End Sub

        Private Function GetText(objValue As Object) As String Implements IValueList.GetText
            Dim intIndex As Integer = FindValue(objValue)
            If intIndex < 0 Then Return Nothing
            Return ItemText(intIndex)
        End Function

        Private Function GetValue(strText As String, ByRef found As Boolean) As Object Implements IValueList.GetValue
            Dim intIndex As Integer = FindText(strText)
            If intIndex < 0 Then intIndex = FindValue(strText)
            found = intIndex >= 0
            If Not found Then Return Nothing
            Return ItemValue(intIndex)
        End Function

    End Class

End Namespace
