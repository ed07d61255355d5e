<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPalletsSubform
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
        Me.PalletSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PalletID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PalletDestinationID = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.PalletFishSpecies = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PalletProductID = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.PalletMinWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PalletMaxWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PalletDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PalletFinished = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckPalletMixedSpecies = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PalletStatus = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CType(Me.dgGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgGrid
        '
        Me.dgGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PalletSelect, Me.PalletID, Me.PalletDestinationID, Me.PalletFishSpecies, Me.PalletProductID, Me.PalletMinWeight, Me.PalletMaxWeight, Me.PalletDate, Me.PalletFinished, Me.CheckPalletMixedSpecies, Me.PalletStatus})
        Me.dgGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgGrid.Location = New System.Drawing.Point(0, 0)
        Me.dgGrid.Name = "dgGrid"
        Me.dgGrid.Size = New System.Drawing.Size(700, 60)
        Me.dgGrid.TabIndex = 0
        '
        'PalletSelect
        '
        Me.PalletSelect.HeaderText = ""
        Me.PalletSelect.Name = "PalletSelect"
        '
        'PalletID
        '
        Me.PalletID.HeaderText = ""
        Me.PalletID.Name = "PalletID"
        '
        'PalletDestinationID
        '
        Me.PalletDestinationID.HeaderText = ""
        Me.PalletDestinationID.Name = "PalletDestinationID"
        '
        'PalletFishSpecies
        '
        Me.PalletFishSpecies.HeaderText = ""
        Me.PalletFishSpecies.Name = "PalletFishSpecies"
        '
        'PalletProductID
        '
        Me.PalletProductID.HeaderText = ""
        Me.PalletProductID.Name = "PalletProductID"
        '
        'PalletMinWeight
        '
        Me.PalletMinWeight.HeaderText = ""
        Me.PalletMinWeight.Name = "PalletMinWeight"
        '
        'PalletMaxWeight
        '
        Me.PalletMaxWeight.HeaderText = ""
        Me.PalletMaxWeight.Name = "PalletMaxWeight"
        '
        'PalletDate
        '
        Me.PalletDate.HeaderText = ""
        Me.PalletDate.Name = "PalletDate"
        '
        'PalletFinished
        '
        Me.PalletFinished.HeaderText = ""
        Me.PalletFinished.Name = "PalletFinished"
        '
        'CheckPalletMixedSpecies
        '
        Me.CheckPalletMixedSpecies.HeaderText = ""
        Me.CheckPalletMixedSpecies.Name = "CheckPalletMixedSpecies"
        '
        'PalletStatus
        '
        Me.PalletStatus.HeaderText = ""
        Me.PalletStatus.Name = "PalletStatus"
        '
        'frmPalletsSubform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgGrid)
        Me.Name = "frmPalletsSubform"
        Me.Size = New System.Drawing.Size(700, 60)
        CType(Me.dgGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgGrid As System.Windows.Forms.DataGridView
    Friend WithEvents PalletSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PalletID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PalletDestinationID As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents PalletFishSpecies As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PalletProductID As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents PalletMinWeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PalletMaxWeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PalletDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PalletFinished As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckPalletMixedSpecies As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PalletStatus As System.Windows.Forms.DataGridViewComboBoxColumn
End Class
