' Stand-in for Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar (Infragistics WinForms): a column of
' groups, each a caption over its items; an item is a flat button, and clicking it raises ItemClick
' with that item.
Namespace Infragistics.Win.UltraWinExplorerBar

    Public Class UltraExplorerBar
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly m_Groups As New GroupsCollection()
        Private ReadOnly m_GroupSettings As New UltraExplorerBarGroupSettings()
        Private m_intInit As Integer

        Public Event ItemClick As EventHandler(Of ItemEventArgs)

        Public Sub New()
            Me.AutoScroll = True
            Me.BackColor = SystemColors.Window
            AddHandler m_Groups.Changed, AddressOf Groups_Changed
        End Sub

        Public ReadOnly Property Groups As GroupsCollection
            Get
                Return m_Groups
            End Get
        End Property

        Public ReadOnly Property GroupSettings As UltraExplorerBarGroupSettings
            Get
                Return m_GroupSettings
            End Get
        End Property

        ''' <summary>
        ''' Style, UseOsThemes and GroupSettings.Style are only stored, and BuildControls lays out
        ''' the same captions and flat buttons whatever they hold, while the Infragistics bar
        ''' changes how it draws by them.
        ''' </summary>
        Public Property Style As UltraExplorerBarStyle

        Public Property UseOsThemes As Infragistics.Win.DefaultableBoolean

        Protected Overridable Sub OnItemClick(e As ItemEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub

        Private Sub Groups_Changed(sender As Object, e As EventArgs)
            BuildControls()
        End Sub

        ' Lays the groups and items out from the top: a caption per group, then a button per item.
        Private Sub BuildControls()
            If m_intInit > 0 Then Exit Sub
            Me.SuspendLayout()
            Try
                For Each ctl As Control In Me.Controls.Cast(Of Control)().ToList()
                    ctl.Dispose()
                Next
                Me.Controls.Clear()
                Dim intTop As Integer = 4
                Dim intWidth As Integer = Math.Max(Me.ClientSize.Width - 8, 20)
                For Each grp As UltraExplorerBarGroup In m_Groups
                    ' Each group is a fixed caption over its buttons, so it cannot be collapsed or
                    ' expanded as a group of the Infragistics bar can.
                    Dim lblGroup As New Label()
                    lblGroup.Text = grp.Text
                    lblGroup.Font = New Font(Me.Font, FontStyle.Bold)
                    lblGroup.BackColor = SystemColors.ActiveCaption
                    lblGroup.ForeColor = SystemColors.ActiveCaptionText
                    lblGroup.TextAlign = ContentAlignment.MiddleLeft
                    lblGroup.SetBounds(4, intTop, intWidth, 22)
                    lblGroup.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                    Me.Controls.Add(lblGroup)
                    intTop += 24
                    Dim imgItem As Image = Nothing
                    If grp.ItemSettings.AppearancesSmall.Appearance IsNot Nothing Then
                        imgItem = TryCast(grp.ItemSettings.AppearancesSmall.Appearance.Image, Image)
                    End If
                    For Each itm As UltraExplorerBarItem In grp.Items
                        Dim btnItem As New Button()
                        btnItem.Name = "item" & itm.Key
                        btnItem.Text = itm.Text
                        btnItem.Tag = itm
                        btnItem.FlatStyle = FlatStyle.Flat
                        btnItem.FlatAppearance.BorderSize = 0
                        btnItem.ForeColor = Color.Navy
                        btnItem.TextAlign = ContentAlignment.MiddleLeft
                        btnItem.Image = imgItem
                        btnItem.ImageAlign = ContentAlignment.MiddleLeft
                        btnItem.TextImageRelation = TextImageRelation.ImageBeforeText
                        btnItem.Cursor = Cursors.Hand
                        btnItem.TabStop = Me.TabStop
                        btnItem.SetBounds(8, intTop, intWidth - 4, 24)
                        btnItem.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                        AddHandler btnItem.Click, AddressOf Item_Click
                        Me.Controls.Add(btnItem)
                        intTop += 26
                    Next
                    intTop += 8
                Next
            Finally
                Me.ResumeLayout()
            End Try
        End Sub

        Private Sub Item_Click(sender As Object, e As EventArgs)
            OnItemClick(New ItemEventArgs(CType(CType(sender, Control).Tag, UltraExplorerBarItem)))
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            m_intInit += 1
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            m_intInit -= 1
            If m_intInit = 0 Then BuildControls()
        End Sub

    End Class

    ' A group of the bar: a caption (Text) over its Items.
    Public Class UltraExplorerBarGroup

        Private ReadOnly m_Items As New ItemsCollection()
        Private ReadOnly m_ItemSettings As New UltraExplorerBarItemSettings()

        Public ReadOnly Property Items As ItemsCollection
            Get
                Return m_Items
            End Get
        End Property

        Public ReadOnly Property ItemSettings As UltraExplorerBarItemSettings
            Get
                Return m_ItemSettings
            End Get
        End Property

        ''' <summary>
        ''' Setting Text once the bar is built does not redraw the caption, unlike the Infragistics
        ''' bar.
        ''' </summary>
        Public Property Text As String = ""

    End Class

    ' An entry of a group; Key tells the ItemClick handler which one was clicked.
    Public Class UltraExplorerBarItem

        Public Property Key As String = ""

        Public Property Text As String = ""

    End Class

    Public Class ItemEventArgs
        Inherits EventArgs

        Private ReadOnly m_Item As UltraExplorerBarItem

        Public Sub New(item As UltraExplorerBarItem)
            m_Item = item
        End Sub

        Public ReadOnly Property Item As UltraExplorerBarItem
            Get
                Return m_Item
            End Get
        End Property

    End Class

    Public Class GroupsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraExplorerBarGroup)

        Friend Event Changed As EventHandler

        Public Sub AddRange(groups As UltraExplorerBarGroup())
            For Each grp As UltraExplorerBarGroup In groups
                MyBase.Items.Add(grp)
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As UltraExplorerBarGroup)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

    End Class

    Public Class ItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraExplorerBarItem)

        ''' <summary>
        ''' Adding items raises no Changed event, so items added after the bar is built show only
        ''' when its groups next change or EndInit brings m_intInit back to 0, while the
        ''' Infragistics bar shows them at once.
        ''' </summary>
        Public Sub AddRange(items As UltraExplorerBarItem())
            For Each itm As UltraExplorerBarItem In items
                Me.Add(itm)
            Next
        End Sub

    End Class

    Public Class UltraExplorerBarGroupSettings

        Public Property Style As GroupStyle

    End Class

    Public Class UltraExplorerBarItemSettings

        Private ReadOnly m_AppearancesSmall As New AppearancesSmall()

        Public ReadOnly Property AppearancesSmall As AppearancesSmall
            Get
                Return m_AppearancesSmall
            End Get
        End Property

    End Class

    ' The look of a group's items at small size; its Image is drawn beside each item.
    Public Class AppearancesSmall

        Public Property Appearance As Infragistics.Win.Appearance

    End Class

    Public Enum UltraExplorerBarStyle
        [Default] = 0
        ExplorerBar
    End Enum

    Public Enum GroupStyle
        [Default] = 0
    End Enum

End Namespace
