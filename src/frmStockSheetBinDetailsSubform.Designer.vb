<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStockSheetBinDetailsSubform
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
        Me.BinDetailsID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BinDetailsBoatID = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.BinDetailsFishSpeciesID = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.BinDetailsBoatWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BinDetailsBoatCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgGrid
        '
        Me.dgGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BinDetailsID, Me.BinDetailsBoatID, Me.BinDetailsFishSpeciesID, Me.BinDetailsBoatWeight, Me.BinDetailsBoatCount})
        Me.dgGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgGrid.Location = New System.Drawing.Point(0, 0)
        Me.dgGrid.Name = "dgGrid"
        Me.dgGrid.Size = New System.Drawing.Size(650, 70)
        Me.dgGrid.TabIndex = 0
        '
        'BinDetailsID
        '
        Me.BinDetailsID.HeaderText = ""
        Me.BinDetailsID.Name = "BinDetailsID"
        '
        'BinDetailsBoatID
        '
        Me.BinDetailsBoatID.HeaderText = ""
        Me.BinDetailsBoatID.Name = "BinDetailsBoatID"
        '
        'BinDetailsFishSpeciesID
        '
        Me.BinDetailsFishSpeciesID.HeaderText = ""
        Me.BinDetailsFishSpeciesID.Name = "BinDetailsFishSpeciesID"
        '
        'BinDetailsBoatWeight
        '
        Me.BinDetailsBoatWeight.HeaderText = ""
        Me.BinDetailsBoatWeight.Name = "BinDetailsBoatWeight"
        '
        'BinDetailsBoatCount
        '
        Me.BinDetailsBoatCount.HeaderText = ""
        Me.BinDetailsBoatCount.Name = "BinDetailsBoatCount"
        '
        'frmStockSheetBinDetailsSubform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgGrid)
        Me.Name = "frmStockSheetBinDetailsSubform"
        Me.Size = New System.Drawing.Size(650, 70)
        CType(Me.dgGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgGrid As DataGridView
    Friend WithEvents BinDetailsID As DataGridViewTextBoxColumn
    Friend WithEvents BinDetailsBoatID As DataGridViewComboBoxColumn
    Friend WithEvents BinDetailsFishSpeciesID As DataGridViewComboBoxColumn
    Friend WithEvents BinDetailsBoatWeight As DataGridViewTextBoxColumn
    Friend WithEvents BinDetailsBoatCount As DataGridViewTextBoxColumn
End Class
