<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddSymbolDataLink
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelModels As System.Windows.Forms.Label
    Friend WithEvents DataGridViewModels As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnModelCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnManufacturer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelModels = New System.Windows.Forms.Label()
        Me.DataGridViewModels = New System.Windows.Forms.DataGridView()
        Me.ColumnModelCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnManufacturer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        CType(Me.DataGridViewModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelModels
        '
        Me.LabelModels.AutoSize = True
        Me.LabelModels.Location = New System.Drawing.Point(9, 9)
        Me.LabelModels.Name = "LabelModels"
        Me.LabelModels.Size = New System.Drawing.Size(177, 13)
        Me.LabelModels.TabIndex = 0
        Me.LabelModels.Text = "Select the models to link to the symbol"
        '
        'DataGridViewModels
        '
        Me.DataGridViewModels.AllowUserToAddRows = False
        Me.DataGridViewModels.AllowUserToDeleteRows = False
        Me.DataGridViewModels.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewModels.AutoGenerateColumns = False
        Me.DataGridViewModels.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewModels.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnModelCode, Me.ColumnDescription, Me.ColumnManufacturer})
        Me.DataGridViewModels.Location = New System.Drawing.Point(12, 28)
        Me.DataGridViewModels.Name = "DataGridViewModels"
        Me.DataGridViewModels.ReadOnly = True
        Me.DataGridViewModels.RowHeadersVisible = False
        Me.DataGridViewModels.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewModels.Size = New System.Drawing.Size(456, 280)
        Me.DataGridViewModels.TabIndex = 1
        '
        'ColumnModelCode
        '
        Me.ColumnModelCode.DataPropertyName = "ModelCode"
        Me.ColumnModelCode.HeaderText = "Model Code"
        Me.ColumnModelCode.Name = "ColumnModelCode"
        '
        'ColumnDescription
        '
        Me.ColumnDescription.DataPropertyName = "Description"
        Me.ColumnDescription.HeaderText = "Description"
        Me.ColumnDescription.Name = "ColumnDescription"
        '
        'ColumnManufacturer
        '
        Me.ColumnManufacturer.DataPropertyName = "Manufacturer"
        Me.ColumnManufacturer.HeaderText = "Manufacturer"
        Me.ColumnManufacturer.Name = "ColumnManufacturer"
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(312, 318)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 25)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(393, 318)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 25)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "Cancel"
        '
        'AddSymbolDataLink
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(480, 352)
        Me.Controls.Add(Me.LabelModels)
        Me.Controls.Add(Me.DataGridViewModels)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddSymbolDataLink"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Link an Existing Model"
        CType(Me.DataGridViewModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
