<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraderData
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
        Me.ugGraderData = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ttBin = New Seafood_Management_System.TightText()
        Me.ttSerial = New Seafood_Management_System.TightText()
        Me.ttCount = New Seafood_Management_System.TightText()
        Me.ttPallet = New Seafood_Management_System.TightText()
        Me.ttGrader = New Seafood_Management_System.TightText()
        CType(Me.ugGraderData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugGraderData
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugGraderData.DisplayLayout.Appearance = Appearance1
        Me.ugGraderData.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugGraderData.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.ugGraderData.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugGraderData.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.ugGraderData.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugGraderData.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.ugGraderData.DisplayLayout.MaxColScrollRegions = 1
        Me.ugGraderData.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugGraderData.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugGraderData.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.ugGraderData.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugGraderData.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.ugGraderData.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugGraderData.DisplayLayout.Override.CellAppearance = Appearance8
        Me.ugGraderData.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugGraderData.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.ugGraderData.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance10.TextHAlignAsString = "Left"
        Me.ugGraderData.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.ugGraderData.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugGraderData.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.ugGraderData.DisplayLayout.Override.RowAppearance = Appearance11
        Me.ugGraderData.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugGraderData.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.ugGraderData.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugGraderData.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugGraderData.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugGraderData.Location = New System.Drawing.Point(511, -2)
        Me.ugGraderData.Name = "ugGraderData"
        Me.ugGraderData.Size = New System.Drawing.Size(281, 144)
        Me.ugGraderData.TabIndex = 9
        Me.ugGraderData.Text = "UltraGrid1"
        '
        'ttBin
        '
        Me.ttBin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ttBin.Font = New System.Drawing.Font("Tahoma", 90.0!, System.Drawing.FontStyle.Bold)
        Me.ttBin.Location = New System.Drawing.Point(12, 162)
        Me.ttBin.Name = "ttBin"
        Me.ttBin.Offset = New System.Drawing.Point(-30, -30)
        Me.ttBin.Size = New System.Drawing.Size(780, 95)
        Me.ttBin.TabIndex = 10
        Me.ttBin.Text = "Bin: ..."
        '
        'ttSerial
        '
        Me.ttSerial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ttSerial.Font = New System.Drawing.Font("Tahoma", 90.0!, System.Drawing.FontStyle.Bold)
        Me.ttSerial.Location = New System.Drawing.Point(12, 263)
        Me.ttSerial.Name = "ttSerial"
        Me.ttSerial.Offset = New System.Drawing.Point(-25, -30)
        Me.ttSerial.Size = New System.Drawing.Size(780, 95)
        Me.ttSerial.TabIndex = 11
        Me.ttSerial.Text = "Ser: ..."
        '
        'ttCount
        '
        Me.ttCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ttCount.Font = New System.Drawing.Font("Tahoma", 126.75!, System.Drawing.FontStyle.Bold)
        Me.ttCount.Location = New System.Drawing.Point(12, 364)
        Me.ttCount.Name = "ttCount"
        Me.ttCount.Offset = New System.Drawing.Point(-34, -45)
        Me.ttCount.Size = New System.Drawing.Size(780, 134)
        Me.ttCount.TabIndex = 12
        Me.ttCount.Text = "Cnt: ..."
        '
        'ttPallet
        '
        Me.ttPallet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ttPallet.Font = New System.Drawing.Font("Tahoma", 90.0!, System.Drawing.FontStyle.Bold)
        Me.ttPallet.Location = New System.Drawing.Point(12, 504)
        Me.ttPallet.Name = "ttPallet"
        Me.ttPallet.Offset = New System.Drawing.Point(-25, -30)
        Me.ttPallet.Size = New System.Drawing.Size(780, 95)
        Me.ttPallet.TabIndex = 13
        Me.ttPallet.Text = "Plt: ..."
        '
        'ttGrader
        '
        Me.ttGrader.Font = New System.Drawing.Font("Tahoma", 90.0!, System.Drawing.FontStyle.Bold)
        Me.ttGrader.ForeColor = System.Drawing.Color.Red
        Me.ttGrader.Location = New System.Drawing.Point(12, 12)
        Me.ttGrader.Name = "ttGrader"
        Me.ttGrader.Offset = New System.Drawing.Point(-24, -30)
        Me.ttGrader.Size = New System.Drawing.Size(475, 95)
        Me.ttGrader.TabIndex = 14
        Me.ttGrader.Text = "G8"
        '
        'frmGraderData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 611)
        Me.Controls.Add(Me.ttGrader)
        Me.Controls.Add(Me.ttPallet)
        Me.Controls.Add(Me.ttCount)
        Me.Controls.Add(Me.ttSerial)
        Me.Controls.Add(Me.ttBin)
        Me.Controls.Add(Me.ugGraderData)
        Me.Name = "frmGraderData"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.ugGraderData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugGraderData As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ttBin As Seafood_Management_System.TightText
    Friend WithEvents ttSerial As Seafood_Management_System.TightText
    Friend WithEvents ttCount As Seafood_Management_System.TightText
    Friend WithEvents ttPallet As Seafood_Management_System.TightText
    Friend WithEvents ttGrader As TightText
End Class
