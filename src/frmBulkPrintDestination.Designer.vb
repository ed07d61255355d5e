<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBulkPrintDestination
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBulkPrintDestination))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblDestination = New Infragistics.Win.Misc.UltraLabel()
        Me.ucDestinations = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblPrompt = New Infragistics.Win.Misc.UltraLabel()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.btnAbortPrint = New Infragistics.Win.Misc.UltraButton()
        Me.btnStartPrint = New Infragistics.Win.Misc.UltraButton()
        Me.txtPrintQty = New System.Windows.Forms.TextBox()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtSheet = New System.Windows.Forms.TextBox()
        Me.lblDestinationLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSheet = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ucDestinations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblDestination)
        Me.GroupBox1.Controls.Add(Me.ucDestinations)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.txtSheet)
        Me.GroupBox1.Controls.Add(Me.lblDestinationLabel)
        Me.GroupBox1.Controls.Add(Me.lblSheet)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(466, 207)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bulk Print Settings"
        '
        'lblDestination
        '
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblDestination.Appearance = Appearance1
        Me.lblDestination.Location = New System.Drawing.Point(202, 54)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.Size = New System.Drawing.Size(258, 23)
        Me.lblDestination.TabIndex = 6
        '
        'ucDestinations
        '
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Appearance23.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucDestinations.DisplayLayout.Appearance = Appearance23
        Me.ucDestinations.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucDestinations.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.[Horizontal]
        Appearance4.BorderColor = System.Drawing.SystemColors.Window
        Me.ucDestinations.DisplayLayout.GroupByBox.Appearance = Appearance4
        Appearance2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucDestinations.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance2
        Me.ucDestinations.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance6.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance6.BackColor2 = System.Drawing.SystemColors.Control
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucDestinations.DisplayLayout.GroupByBox.PromptAppearance = Appearance6
        Me.ucDestinations.DisplayLayout.MaxColScrollRegions = 1
        Me.ucDestinations.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucDestinations.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance9.BackColor = System.Drawing.SystemColors.Highlight
        Appearance9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucDestinations.DisplayLayout.Override.ActiveRowAppearance = Appearance9
        Me.ucDestinations.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucDestinations.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Me.ucDestinations.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucDestinations.DisplayLayout.Override.CellAppearance = Appearance12
        Me.ucDestinations.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucDestinations.DisplayLayout.Override.CellPadding = 0
        Appearance13.BackColor = System.Drawing.SystemColors.Control
        Appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance13.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance13.BorderColor = System.Drawing.SystemColors.Window
        Me.ucDestinations.DisplayLayout.Override.GroupByRowAppearance = Appearance13
        Appearance10.TextHAlignAsString = "Left"
        Me.ucDestinations.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.ucDestinations.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucDestinations.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Appearance14.BorderColor = System.Drawing.Color.Silver
        Me.ucDestinations.DisplayLayout.Override.RowAppearance = Appearance14
        Me.ucDestinations.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucDestinations.DisplayLayout.Override.TemplateAddRowAppearance = Appearance8
        Me.ucDestinations.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucDestinations.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucDestinations.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucDestinations.Location = New System.Drawing.Point(96, 54)
        Me.ucDestinations.Name = "ucDestinations"
        Me.ucDestinations.Size = New System.Drawing.Size(100, 22)
        Me.ucDestinations.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.lblPrompt)
        Me.GroupBox2.Controls.Add(Me.btnClose)
        Me.GroupBox2.Controls.Add(Me.btnAbortPrint)
        Me.GroupBox2.Controls.Add(Me.btnStartPrint)
        Me.GroupBox2.Controls.Add(Me.txtPrintQty)
        Me.GroupBox2.Controls.Add(Me.UltraLabel1)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Location = New System.Drawing.Point(0, 77)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(466, 130)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'lblPrompt
        '
        Appearance3.TextVAlignAsString = "Middle"
        Me.lblPrompt.Appearance = Appearance3
        Me.lblPrompt.Location = New System.Drawing.Point(6, 99)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(454, 23)
        Me.lblPrompt.TabIndex = 7
        '
        'btnClose
        '
        Appearance7.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Appearance = Appearance7
        Me.btnClose.Location = New System.Drawing.Point(340, 53)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(120, 40)
        Me.btnClose.TabIndex = 30
        Me.btnClose.Text = "Close"
        '
        'btnAbortPrint
        '
        Appearance15.ForeColor = System.Drawing.Color.Black
        Me.btnAbortPrint.Appearance = Appearance15
        Me.btnAbortPrint.Location = New System.Drawing.Point(132, 53)
        Me.btnAbortPrint.Name = "btnAbortPrint"
        Me.btnAbortPrint.Size = New System.Drawing.Size(120, 40)
        Me.btnAbortPrint.TabIndex = 29
        Me.btnAbortPrint.Text = "Abort Print"
        '
        'btnStartPrint
        '
        Appearance16.ForeColor = System.Drawing.Color.Black
        Me.btnStartPrint.Appearance = Appearance16
        Me.btnStartPrint.Location = New System.Drawing.Point(6, 53)
        Me.btnStartPrint.Name = "btnStartPrint"
        Me.btnStartPrint.Size = New System.Drawing.Size(120, 40)
        Me.btnStartPrint.TabIndex = 28
        Me.btnStartPrint.Text = "Start Print"
        '
        'txtPrintQty
        '
        Me.txtPrintQty.Location = New System.Drawing.Point(96, 16)
        Me.txtPrintQty.Name = "txtPrintQty"
        Me.txtPrintQty.Size = New System.Drawing.Size(100, 20)
        Me.txtPrintQty.TabIndex = 5
        Me.txtPrintQty.Text = "0"
        Me.txtPrintQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UltraLabel1
        '
        Appearance17.ForeColor = System.Drawing.Color.White
        Me.UltraLabel1.Appearance = Appearance17
        Me.UltraLabel1.Location = New System.Drawing.Point(6, 19)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(84, 18)
        Me.UltraLabel1.TabIndex = 5
        Me.UltraLabel1.Text = "Print QTY :"
        '
        'txtSheet
        '
        Me.txtSheet.Enabled = False
        Me.txtSheet.Location = New System.Drawing.Point(96, 27)
        Me.txtSheet.Name = "txtSheet"
        Me.txtSheet.Size = New System.Drawing.Size(100, 20)
        Me.txtSheet.TabIndex = 2
        '
        'lblDestinationLabel
        '
        Me.lblDestinationLabel.Location = New System.Drawing.Point(6, 54)
        Me.lblDestinationLabel.Name = "lblDestinationLabel"
        Me.lblDestinationLabel.Size = New System.Drawing.Size(84, 18)
        Me.lblDestinationLabel.TabIndex = 1
        Me.lblDestinationLabel.Text = "Destination :"
        '
        'lblSheet
        '
        Me.lblSheet.Location = New System.Drawing.Point(6, 30)
        Me.lblSheet.Name = "lblSheet"
        Me.lblSheet.Size = New System.Drawing.Size(84, 18)
        Me.lblSheet.TabIndex = 0
        Me.lblSheet.Text = "Sheet :"
        '
        'frmBulkPrintDestination
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(490, 231)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBulkPrintDestination"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Destination Labels Bulk Print"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ucDestinations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSheet As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestinationLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtSheet As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtPrintQty As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAbortPrint As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnStartPrint As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ucDestinations As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents lblDestination As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPrompt As Infragistics.Win.Misc.UltraLabel
End Class
