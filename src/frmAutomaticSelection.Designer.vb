<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAutomaticSelection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.lblPleaseEnter = New Infragistics.Win.Misc.UltraLabel()
        Me.lblPalletCriteria = New Infragistics.Win.Misc.UltraLabel()
        Me.btnMinimize = New Infragistics.Win.Misc.UltraButton()
        Me.btnAutoSelectPallets = New Infragistics.Win.Misc.UltraButton()
        Me.btnClearSelected = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintStockSummarised = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintStockDetailed = New Infragistics.Win.Misc.UltraButton()
        Me.ugPalletCriteria = New Infragistics.Win.UltraWinGrid.UltraGrid()
        CType(Me.ugPalletCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPleaseEnter
        '
        Me.lblPleaseEnter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPleaseEnter.Location = New System.Drawing.Point(12, 12)
        Me.lblPleaseEnter.Name = "lblPleaseEnter"
        Me.lblPleaseEnter.Size = New System.Drawing.Size(334, 37)
        Me.lblPleaseEnter.TabIndex = 0
        Me.lblPleaseEnter.Text = "Please enter the required pallets selection and then click on select Select Pall" &
    "et button for automatic selection of Pallets."
        '
        'lblPalletCriteria
        '
        Me.lblPalletCriteria.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblPalletCriteria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPalletCriteria.Location = New System.Drawing.Point(12, 57)
        Me.lblPalletCriteria.Name = "lblPalletCriteria"
        Me.lblPalletCriteria.Size = New System.Drawing.Size(400, 20)
        Me.lblPalletCriteria.TabIndex = 1
        Me.lblPalletCriteria.Text = "Pallet Criteria"
        '
        'btnMinimize
        '
        Me.btnMinimize.Location = New System.Drawing.Point(12, 314)
        Me.btnMinimize.Name = "btnMinimize"
        Me.btnMinimize.Size = New System.Drawing.Size(120, 40)
        Me.btnMinimize.TabIndex = 2
        Me.btnMinimize.Text = "Minimize"
        '
        'btnAutoSelectPallets
        '
        Me.btnAutoSelectPallets.Location = New System.Drawing.Point(12, 268)
        Me.btnAutoSelectPallets.Name = "btnAutoSelectPallets"
        Me.btnAutoSelectPallets.Size = New System.Drawing.Size(120, 40)
        Me.btnAutoSelectPallets.TabIndex = 3
        Me.btnAutoSelectPallets.Text = "Select Pallets"
        '
        'btnClearSelected
        '
        Me.btnClearSelected.Location = New System.Drawing.Point(153, 268)
        Me.btnClearSelected.Name = "btnClearSelected"
        Me.btnClearSelected.Size = New System.Drawing.Size(120, 40)
        Me.btnClearSelected.TabIndex = 4
        Me.btnClearSelected.Text = "Clear Selected"
        '
        'btnPrintStockSummarised
        '
        Me.btnPrintStockSummarised.Location = New System.Drawing.Point(290, 268)
        Me.btnPrintStockSummarised.Name = "btnPrintStockSummarised"
        Me.btnPrintStockSummarised.Size = New System.Drawing.Size(120, 40)
        Me.btnPrintStockSummarised.TabIndex = 5
        Me.btnPrintStockSummarised.Text = "Print Selected - Stock Summerised"
        '
        'btnPrintStockDetailed
        '
        Me.btnPrintStockDetailed.Location = New System.Drawing.Point(290, 314)
        Me.btnPrintStockDetailed.Name = "btnPrintStockDetailed"
        Me.btnPrintStockDetailed.Size = New System.Drawing.Size(120, 40)
        Me.btnPrintStockDetailed.TabIndex = 6
        Me.btnPrintStockDetailed.Text = "Print Selected -Stock Detailed"
        '
        'ugPalletCriteria
        '
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Appearance7.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugPalletCriteria.DisplayLayout.Appearance = Appearance7
        Me.ugPalletCriteria.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugPalletCriteria.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance16.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance16.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance16.BorderColor = System.Drawing.SystemColors.Window
        Me.ugPalletCriteria.DisplayLayout.GroupByBox.Appearance = Appearance16
        Appearance8.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugPalletCriteria.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance8
        Me.ugPalletCriteria.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance17.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance17.BackColor2 = System.Drawing.SystemColors.Control
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance17.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugPalletCriteria.DisplayLayout.GroupByBox.PromptAppearance = Appearance17
        Me.ugPalletCriteria.DisplayLayout.MaxColScrollRegions = 1
        Me.ugPalletCriteria.DisplayLayout.MaxRowScrollRegions = 1
        Appearance18.BackColor = System.Drawing.SystemColors.Window
        Appearance18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugPalletCriteria.DisplayLayout.Override.ActiveCellAppearance = Appearance18
        Appearance19.BackColor = System.Drawing.SystemColors.Highlight
        Appearance19.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugPalletCriteria.DisplayLayout.Override.ActiveRowAppearance = Appearance19
        Me.ugPalletCriteria.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugPalletCriteria.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Me.ugPalletCriteria.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugPalletCriteria.DisplayLayout.Override.CellAppearance = Appearance12
        Me.ugPalletCriteria.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugPalletCriteria.DisplayLayout.Override.CellPadding = 0
        Appearance13.BackColor = System.Drawing.SystemColors.Control
        Appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance13.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance13.BorderColor = System.Drawing.SystemColors.Window
        Me.ugPalletCriteria.DisplayLayout.Override.GroupByRowAppearance = Appearance13
        Appearance14.TextHAlignAsString = "Left"
        Me.ugPalletCriteria.DisplayLayout.Override.HeaderAppearance = Appearance14
        Me.ugPalletCriteria.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugPalletCriteria.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance15.BackColor = System.Drawing.SystemColors.Window
        Appearance15.BorderColor = System.Drawing.Color.Silver
        Me.ugPalletCriteria.DisplayLayout.Override.RowAppearance = Appearance15
        Me.ugPalletCriteria.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance20.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugPalletCriteria.DisplayLayout.Override.TemplateAddRowAppearance = Appearance20
        Me.ugPalletCriteria.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugPalletCriteria.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugPalletCriteria.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugPalletCriteria.Location = New System.Drawing.Point(12, 83)
        Me.ugPalletCriteria.Name = "ugPalletCriteria"
        Me.ugPalletCriteria.Size = New System.Drawing.Size(400, 179)
        Me.ugPalletCriteria.TabIndex = 7
        Me.ugPalletCriteria.Text = "UltraGrid1"
        '
        'frmAutomaticSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 366)
        Me.Controls.Add(Me.ugPalletCriteria)
        Me.Controls.Add(Me.btnPrintStockDetailed)
        Me.Controls.Add(Me.btnPrintStockSummarised)
        Me.Controls.Add(Me.btnClearSelected)
        Me.Controls.Add(Me.btnAutoSelectPallets)
        Me.Controls.Add(Me.btnMinimize)
        Me.Controls.Add(Me.lblPalletCriteria)
        Me.Controls.Add(Me.lblPleaseEnter)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(450, 405)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(440, 405)
        Me.Name = "frmAutomaticSelection"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.ugPalletCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPleaseEnter As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPalletCriteria As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnMinimize As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAutoSelectPallets As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClearSelected As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintStockSummarised As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintStockDetailed As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ugPalletCriteria As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
