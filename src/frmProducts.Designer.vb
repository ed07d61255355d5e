<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProducts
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
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProducts))
        Me.ugProducts = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.btnDeleteRecord = New Infragistics.Win.Misc.UltraButton()
        Me.btnAddRecord = New Infragistics.Win.Misc.UltraButton()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintListing = New Infragistics.Win.Misc.UltraButton()
        Me.txtProduct = New System.Windows.Forms.TextBox()
        Me.txtProductID = New System.Windows.Forms.TextBox()
        Me.lblFrozen = New Infragistics.Win.Misc.UltraLabel()
        Me.lblProduct = New Infragistics.Win.Misc.UltraLabel()
        Me.lblProductID = New Infragistics.Win.Misc.UltraLabel()
        Me.chkFrozen = New System.Windows.Forms.CheckBox()
        Me.grsRecordSelector = New Seafood_Management_System.GridRecordSelector()
        CType(Me.ugProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugProducts
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugProducts.DisplayLayout.Appearance = Appearance1
        Me.ugProducts.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugProducts.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.ugProducts.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugProducts.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.ugProducts.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugProducts.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.ugProducts.DisplayLayout.MaxColScrollRegions = 1
        Me.ugProducts.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugProducts.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugProducts.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.ugProducts.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugProducts.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.ugProducts.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugProducts.DisplayLayout.Override.CellAppearance = Appearance8
        Me.ugProducts.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugProducts.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.ugProducts.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance10.TextHAlignAsString = "Left"
        Me.ugProducts.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.ugProducts.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugProducts.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.ugProducts.DisplayLayout.Override.RowAppearance = Appearance11
        Me.ugProducts.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugProducts.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.ugProducts.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugProducts.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugProducts.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugProducts.Location = New System.Drawing.Point(340, 67)
        Me.ugProducts.Name = "ugProducts"
        Me.ugProducts.Size = New System.Drawing.Size(451, 345)
        Me.ugProducts.TabIndex = 22
        Me.ugProducts.Text = "UltraGrid1"
        '
        'btnDeleteRecord
        '
        Me.btnDeleteRecord.Location = New System.Drawing.Point(172, 400)
        Me.btnDeleteRecord.Name = "btnDeleteRecord"
        Me.btnDeleteRecord.Size = New System.Drawing.Size(120, 35)
        Me.btnDeleteRecord.TabIndex = 21
        Me.btnDeleteRecord.Text = "Delete Record"
        '
        'btnAddRecord
        '
        Me.btnAddRecord.Location = New System.Drawing.Point(16, 400)
        Me.btnAddRecord.Name = "btnAddRecord"
        Me.btnAddRecord.Size = New System.Drawing.Size(120, 35)
        Me.btnAddRecord.TabIndex = 20
        Me.btnAddRecord.Text = "Add Record"
        '
        'btnClose
        '
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        Appearance14.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.btnClose.Appearance = Appearance14
        Me.btnClose.Location = New System.Drawing.Point(751, 9)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 19
        '
        'btnPrintListing
        '
        Me.btnPrintListing.Location = New System.Drawing.Point(612, 9)
        Me.btnPrintListing.Name = "btnPrintListing"
        Me.btnPrintListing.Size = New System.Drawing.Size(120, 40)
        Me.btnPrintListing.TabIndex = 18
        Me.btnPrintListing.Text = "Print Listing"
        '
        'txtProduct
        '
        Me.txtProduct.Location = New System.Drawing.Point(122, 97)
        Me.txtProduct.Name = "txtProduct"
        Me.txtProduct.Size = New System.Drawing.Size(170, 20)
        Me.txtProduct.TabIndex = 16
        '
        'txtProductID
        '
        Me.txtProductID.Location = New System.Drawing.Point(122, 67)
        Me.txtProductID.Name = "txtProductID"
        Me.txtProductID.Size = New System.Drawing.Size(77, 20)
        Me.txtProductID.TabIndex = 15
        '
        'lblFrozen
        '
        Me.lblFrozen.Location = New System.Drawing.Point(16, 126)
        Me.lblFrozen.Name = "lblFrozen"
        Me.lblFrozen.Size = New System.Drawing.Size(100, 23)
        Me.lblFrozen.TabIndex = 14
        Me.lblFrozen.Text = "Frozen :"
        '
        'lblProduct
        '
        Me.lblProduct.Location = New System.Drawing.Point(16, 97)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(100, 23)
        Me.lblProduct.TabIndex = 13
        Me.lblProduct.Text = "Product :"
        '
        'lblProductID
        '
        Me.lblProductID.Location = New System.Drawing.Point(16, 70)
        Me.lblProductID.Name = "lblProductID"
        Me.lblProductID.Size = New System.Drawing.Size(100, 21)
        Me.lblProductID.TabIndex = 12
        Me.lblProductID.Text = "Product ID :"
        '
        'chkFrozen
        '
        Me.chkFrozen.AutoSize = True
        Me.chkFrozen.Location = New System.Drawing.Point(122, 126)
        Me.chkFrozen.Name = "chkFrozen"
        Me.chkFrozen.Size = New System.Drawing.Size(15, 14)
        Me.chkFrozen.TabIndex = 23
        Me.chkFrozen.UseVisualStyleBackColor = True
        '
        'grsRecordSelector
        '
        Me.grsRecordSelector.BackColor = System.Drawing.Color.White
        Me.grsRecordSelector.Location = New System.Drawing.Point(340, 410)
        Me.grsRecordSelector.Name = "grsRecordSelector"
        Me.grsRecordSelector.Size = New System.Drawing.Size(451, 30)
        Me.grsRecordSelector.TabIndex = 70
        '
        'frmProducts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(809, 452)
        Me.Controls.Add(Me.grsRecordSelector)
        Me.Controls.Add(Me.chkFrozen)
        Me.Controls.Add(Me.ugProducts)
        Me.Controls.Add(Me.btnDeleteRecord)
        Me.Controls.Add(Me.btnAddRecord)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrintListing)
        Me.Controls.Add(Me.txtProduct)
        Me.Controls.Add(Me.txtProductID)
        Me.Controls.Add(Me.lblFrozen)
        Me.Controls.Add(Me.lblProduct)
        Me.Controls.Add(Me.lblProductID)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmProducts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Products"
        CType(Me.ugProducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ugProducts As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents btnDeleteRecord As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAddRecord As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintListing As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtProduct As System.Windows.Forms.TextBox
    Friend WithEvents txtProductID As System.Windows.Forms.TextBox
    Friend WithEvents lblFrozen As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblProduct As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblProductID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents chkFrozen As System.Windows.Forms.CheckBox
    Friend WithEvents grsRecordSelector As Seafood_Management_System.GridRecordSelector
End Class
