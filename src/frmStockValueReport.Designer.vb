<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStockValueReport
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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStockValueReport))
        Me.lblTitle = New Infragistics.Win.Misc.UltraLabel()
        Me.ugPalletReportSubForm = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.btnrptPalletStockValue = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptPlletStockValueSell = New Infragistics.Win.Misc.UltraButton()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.lblPrompt = New Infragistics.Win.Misc.UltraLabel()
        Me.grsRecordSelect = New Seafood_Management_System.GridRecordSelector()
        CType(Me.ugPalletReportSubForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(546, 34)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Please enter the required pallets stock value information and then click on gener" &
    "ate stock Value report."
        '
        'ugPalletReportSubForm
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugPalletReportSubForm.DisplayLayout.Appearance = Appearance1
        Me.ugPalletReportSubForm.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugPalletReportSubForm.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.ugPalletReportSubForm.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugPalletReportSubForm.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.ugPalletReportSubForm.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugPalletReportSubForm.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.ugPalletReportSubForm.DisplayLayout.MaxColScrollRegions = 1
        Me.ugPalletReportSubForm.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugPalletReportSubForm.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugPalletReportSubForm.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.ugPalletReportSubForm.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.TemplateOnBottom
        Me.ugPalletReportSubForm.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugPalletReportSubForm.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugPalletReportSubForm.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugPalletReportSubForm.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.ugPalletReportSubForm.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugPalletReportSubForm.DisplayLayout.Override.CellAppearance = Appearance8
        Me.ugPalletReportSubForm.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugPalletReportSubForm.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.ugPalletReportSubForm.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance10.TextHAlignAsString = "Left"
        Me.ugPalletReportSubForm.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.ugPalletReportSubForm.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugPalletReportSubForm.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.ugPalletReportSubForm.DisplayLayout.Override.RowAppearance = Appearance11
        Me.ugPalletReportSubForm.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugPalletReportSubForm.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.ugPalletReportSubForm.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugPalletReportSubForm.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugPalletReportSubForm.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugPalletReportSubForm.Location = New System.Drawing.Point(12, 52)
        Me.ugPalletReportSubForm.Name = "ugPalletReportSubForm"
        Me.ugPalletReportSubForm.Size = New System.Drawing.Size(546, 260)
        Me.ugPalletReportSubForm.TabIndex = 1
        Me.ugPalletReportSubForm.Text = "UltraGrid1"
        '
        'btnrptPalletStockValue
        '
        Me.btnrptPalletStockValue.Location = New System.Drawing.Point(12, 353)
        Me.btnrptPalletStockValue.Name = "btnrptPalletStockValue"
        Me.btnrptPalletStockValue.Size = New System.Drawing.Size(201, 37)
        Me.btnrptPalletStockValue.TabIndex = 2
        Me.btnrptPalletStockValue.Text = "Generate Stock Cost Value Report"
        '
        'btnrptPlletStockValueSell
        '
        Me.btnrptPlletStockValueSell.Location = New System.Drawing.Point(219, 353)
        Me.btnrptPlletStockValueSell.Name = "btnrptPlletStockValueSell"
        Me.btnrptPlletStockValueSell.Size = New System.Drawing.Size(201, 37)
        Me.btnrptPlletStockValueSell.TabIndex = 3
        Me.btnrptPlletStockValueSell.Text = "Generate Stock Sell Value Report"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(460, 353)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(98, 37)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        '
        'lblPrompt
        '
        Appearance13.TextHAlignAsString = "Center"
        Appearance13.TextVAlignAsString = "Middle"
        Me.lblPrompt.Appearance = Appearance13
        Me.lblPrompt.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.Location = New System.Drawing.Point(13, 396)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(546, 34)
        Me.lblPrompt.TabIndex = 5
        Me.lblPrompt.Text = "Please Wait Generating Report Data ..."
        '
        'grsRecordSelect
        '
        Me.grsRecordSelect.BackColor = System.Drawing.Color.White
        Me.grsRecordSelect.Location = New System.Drawing.Point(13, 318)
        Me.grsRecordSelect.Name = "grsRecordSelect"
        Me.grsRecordSelect.ShowCount = True
        Me.grsRecordSelect.Size = New System.Drawing.Size(545, 29)
        Me.grsRecordSelect.TabIndex = 6
        '
        'frmStockValueReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(571, 444)
        Me.Controls.Add(Me.grsRecordSelect)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnrptPlletStockValueSell)
        Me.Controls.Add(Me.btnrptPalletStockValue)
        Me.Controls.Add(Me.ugPalletReportSubForm)
        Me.Controls.Add(Me.lblTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStockValueReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pallet Stock Value Report"
        CType(Me.ugPalletReportSubForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTitle As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugPalletReportSubForm As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents btnrptPalletStockValue As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptPlletStockValueSell As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblPrompt As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents grsRecordSelect As Seafood_Management_System.GridRecordSelector
End Class
