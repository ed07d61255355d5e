<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStockSheetBinSubform
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.dgGrid = New System.Windows.Forms.DataGridView()
        Me.BinID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BinDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BinDestinationID = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.BinBoatID = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.BinFishSpeciesID = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.BinProductID = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.BinSplit = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BinMix = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BinTotalWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BinTotalCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BinAccurateWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BoxSerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BinMark = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dgGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgGrid
        '
        Me.dgGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BinID, Me.BinDate, Me.BinDestinationID, Me.BinBoatID, Me.BinFishSpeciesID, Me.BinProductID, Me.BinSplit, Me.BinMix, Me.BinTotalWeight, Me.BinTotalCount, Me.BinAccurateWeight, Me.BoxSerialNo, Me.BinMark})
        Me.dgGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgGrid.Location = New System.Drawing.Point(0, 0)
        Me.dgGrid.Name = "dgGrid"
        Me.dgGrid.Size = New System.Drawing.Size(800, 70)
        Me.dgGrid.TabIndex = 0
        '
        'BinID
        '
        Me.BinID.HeaderText = ""
        Me.BinID.Name = "BinID"
        '
        'BinDate
        '
        Me.BinDate.HeaderText = ""
        Me.BinDate.Name = "BinDate"
        '
        'BinDestinationID
        '
        Me.BinDestinationID.HeaderText = ""
        Me.BinDestinationID.Name = "BinDestinationID"
        '
        'BinBoatID
        '
        Me.BinBoatID.HeaderText = ""
        Me.BinBoatID.Name = "BinBoatID"
        '
        'BinFishSpeciesID
        '
        Me.BinFishSpeciesID.HeaderText = ""
        Me.BinFishSpeciesID.Name = "BinFishSpeciesID"
        '
        'BinProductID
        '
        Me.BinProductID.HeaderText = ""
        Me.BinProductID.Name = "BinProductID"
        '
        'BinSplit
        '
        Me.BinSplit.HeaderText = ""
        Me.BinSplit.Name = "BinSplit"
        '
        'BinMix
        '
        Me.BinMix.HeaderText = ""
        Me.BinMix.Name = "BinMix"
        '
        'BinTotalWeight
        '
        Me.BinTotalWeight.HeaderText = ""
        Me.BinTotalWeight.Name = "BinTotalWeight"
        '
        'BinTotalCount
        '
        Me.BinTotalCount.HeaderText = ""
        Me.BinTotalCount.Name = "BinTotalCount"
        '
        'BinAccurateWeight
        '
        Me.BinAccurateWeight.HeaderText = ""
        Me.BinAccurateWeight.Name = "BinAccurateWeight"
        '
        'BoxSerialNo
        '
        Me.BoxSerialNo.HeaderText = ""
        Me.BoxSerialNo.Name = "BoxSerialNo"
        '
        'BinMark
        '
        Me.BinMark.HeaderText = ""
        Me.BinMark.Name = "BinMark"
        '
        'frmStockSheetBinSubform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgGrid)
        Me.Name = "frmStockSheetBinSubform"
        Me.Size = New System.Drawing.Size(800, 70)
        CType(Me.dgGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgGrid As DataGridView
    Friend WithEvents BinID As DataGridViewTextBoxColumn
    Friend WithEvents BinDate As DataGridViewTextBoxColumn
    Friend WithEvents BinDestinationID As DataGridViewComboBoxColumn
    Friend WithEvents BinBoatID As DataGridViewComboBoxColumn
    Friend WithEvents BinFishSpeciesID As DataGridViewComboBoxColumn
    Friend WithEvents BinProductID As DataGridViewComboBoxColumn
    Friend WithEvents BinSplit As DataGridViewCheckBoxColumn
    Friend WithEvents BinMix As DataGridViewCheckBoxColumn
    Friend WithEvents BinTotalWeight As DataGridViewTextBoxColumn
    Friend WithEvents BinTotalCount As DataGridViewTextBoxColumn
    Friend WithEvents BinAccurateWeight As DataGridViewTextBoxColumn
    Friend WithEvents BoxSerialNo As DataGridViewTextBoxColumn
    Friend WithEvents BinMark As DataGridViewCheckBoxColumn
End Class
