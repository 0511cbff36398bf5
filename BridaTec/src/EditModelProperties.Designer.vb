Namespace Global.HyDrawDataManger

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class EditModelProperties
        Inherits System.Windows.Forms.UserControl

        'UserControl overrides dispose to clean up the component list.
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

        Friend WithEvents PanelModel As System.Windows.Forms.Panel
        Friend WithEvents LabelModelCode As System.Windows.Forms.Label
        Friend WithEvents TextModelCode As System.Windows.Forms.TextBox
        Friend WithEvents LabelDescription As System.Windows.Forms.Label
        Friend WithEvents TextDescription As System.Windows.Forms.TextBox
        Friend WithEvents LabelManufacturer As System.Windows.Forms.Label
        Friend WithEvents TextManufacturer As System.Windows.Forms.TextBox
        Friend WithEvents GroupBoxType As System.Windows.Forms.GroupBox
        Friend WithEvents DataGridViewType As System.Windows.Forms.DataGridView
        Friend WithEvents ColumnTypeName As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnTypeValue As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents GroupBoxAccessories As System.Windows.Forms.GroupBox
        Friend WithEvents DataGridViewAccessories As System.Windows.Forms.DataGridView
        Friend WithEvents ColumnPropertyName As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPropertyValue As System.Windows.Forms.DataGridViewTextBoxColumn

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.PanelModel = New System.Windows.Forms.Panel()
            Me.LabelModelCode = New System.Windows.Forms.Label()
            Me.TextModelCode = New System.Windows.Forms.TextBox()
            Me.LabelDescription = New System.Windows.Forms.Label()
            Me.TextDescription = New System.Windows.Forms.TextBox()
            Me.LabelManufacturer = New System.Windows.Forms.Label()
            Me.TextManufacturer = New System.Windows.Forms.TextBox()
            Me.GroupBoxType = New System.Windows.Forms.GroupBox()
            Me.DataGridViewType = New System.Windows.Forms.DataGridView()
            Me.ColumnTypeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.ColumnTypeValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.GroupBoxAccessories = New System.Windows.Forms.GroupBox()
            Me.DataGridViewAccessories = New System.Windows.Forms.DataGridView()
            Me.ColumnPropertyName = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.ColumnPropertyValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.PanelModel.SuspendLayout()
            Me.GroupBoxType.SuspendLayout()
            CType(Me.DataGridViewType, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GroupBoxAccessories.SuspendLayout()
            CType(Me.DataGridViewAccessories, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'PanelModel
            '
            Me.PanelModel.Controls.Add(Me.LabelModelCode)
            Me.PanelModel.Controls.Add(Me.TextModelCode)
            Me.PanelModel.Controls.Add(Me.LabelDescription)
            Me.PanelModel.Controls.Add(Me.TextDescription)
            Me.PanelModel.Controls.Add(Me.LabelManufacturer)
            Me.PanelModel.Controls.Add(Me.TextManufacturer)
            Me.PanelModel.Dock = System.Windows.Forms.DockStyle.Top
            Me.PanelModel.Location = New System.Drawing.Point(0, 0)
            Me.PanelModel.Name = "PanelModel"
            Me.PanelModel.Size = New System.Drawing.Size(356, 84)
            Me.PanelModel.TabIndex = 0
            '
            'LabelModelCode
            '
            Me.LabelModelCode.AutoSize = True
            Me.LabelModelCode.Location = New System.Drawing.Point(6, 9)
            Me.LabelModelCode.Name = "LabelModelCode"
            Me.LabelModelCode.Size = New System.Drawing.Size(61, 13)
            Me.LabelModelCode.TabIndex = 0
            Me.LabelModelCode.Text = "Model Code"
            '
            'TextModelCode
            '
            Me.TextModelCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.TextModelCode.Location = New System.Drawing.Point(90, 6)
            Me.TextModelCode.Name = "TextModelCode"
            Me.TextModelCode.Size = New System.Drawing.Size(260, 20)
            Me.TextModelCode.TabIndex = 1
            '
            'LabelDescription
            '
            Me.LabelDescription.AutoSize = True
            Me.LabelDescription.Location = New System.Drawing.Point(6, 35)
            Me.LabelDescription.Name = "LabelDescription"
            Me.LabelDescription.Size = New System.Drawing.Size(60, 13)
            Me.LabelDescription.TabIndex = 2
            Me.LabelDescription.Text = "Description"
            '
            'TextDescription
            '
            Me.TextDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.TextDescription.Location = New System.Drawing.Point(90, 32)
            Me.TextDescription.Name = "TextDescription"
            Me.TextDescription.Size = New System.Drawing.Size(260, 20)
            Me.TextDescription.TabIndex = 3
            '
            'LabelManufacturer
            '
            Me.LabelManufacturer.AutoSize = True
            Me.LabelManufacturer.Location = New System.Drawing.Point(6, 61)
            Me.LabelManufacturer.Name = "LabelManufacturer"
            Me.LabelManufacturer.Size = New System.Drawing.Size(70, 13)
            Me.LabelManufacturer.TabIndex = 4
            Me.LabelManufacturer.Text = "Manufacturer"
            '
            'TextManufacturer
            '
            Me.TextManufacturer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.TextManufacturer.Location = New System.Drawing.Point(90, 58)
            Me.TextManufacturer.Name = "TextManufacturer"
            Me.TextManufacturer.Size = New System.Drawing.Size(260, 20)
            Me.TextManufacturer.TabIndex = 5
            '
            'GroupBoxType
            '
            Me.GroupBoxType.Controls.Add(Me.DataGridViewType)
            Me.GroupBoxType.Dock = System.Windows.Forms.DockStyle.Top
            Me.GroupBoxType.Location = New System.Drawing.Point(0, 84)
            Me.GroupBoxType.Name = "GroupBoxType"
            Me.GroupBoxType.Size = New System.Drawing.Size(356, 80)
            Me.GroupBoxType.TabIndex = 1
            Me.GroupBoxType.TabStop = False
            Me.GroupBoxType.Text = "Type"
            '
            'DataGridViewType
            '
            Me.DataGridViewType.AllowUserToAddRows = False
            Me.DataGridViewType.AllowUserToDeleteRows = False
            Me.DataGridViewType.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.DataGridViewType.ColumnHeadersVisible = False
            Me.DataGridViewType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnTypeName, Me.ColumnTypeValue})
            Me.DataGridViewType.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridViewType.Name = "DataGridViewType"
            Me.DataGridViewType.ReadOnly = True
            Me.DataGridViewType.RowHeadersVisible = False
            Me.DataGridViewType.TabIndex = 0
            '
            'ColumnTypeName
            '
            Me.ColumnTypeName.HeaderText = "Name"
            Me.ColumnTypeName.Name = "ColumnTypeName"
            '
            'ColumnTypeValue
            '
            Me.ColumnTypeValue.HeaderText = "Value"
            Me.ColumnTypeValue.Name = "ColumnTypeValue"
            '
            'GroupBoxAccessories
            '
            Me.GroupBoxAccessories.Controls.Add(Me.DataGridViewAccessories)
            Me.GroupBoxAccessories.Dock = System.Windows.Forms.DockStyle.Fill
            Me.GroupBoxAccessories.Location = New System.Drawing.Point(0, 164)
            Me.GroupBoxAccessories.Name = "GroupBoxAccessories"
            Me.GroupBoxAccessories.Size = New System.Drawing.Size(356, 136)
            Me.GroupBoxAccessories.TabIndex = 2
            Me.GroupBoxAccessories.TabStop = False
            Me.GroupBoxAccessories.Text = "Properties"
            '
            'DataGridViewAccessories
            '
            Me.DataGridViewAccessories.AllowUserToDeleteRows = False
            Me.DataGridViewAccessories.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.DataGridViewAccessories.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnPropertyName, Me.ColumnPropertyValue})
            Me.DataGridViewAccessories.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridViewAccessories.Name = "DataGridViewAccessories"
            Me.DataGridViewAccessories.RowHeadersVisible = False
            Me.DataGridViewAccessories.TabIndex = 0
            '
            'ColumnPropertyName
            '
            Me.ColumnPropertyName.HeaderText = "Property"
            Me.ColumnPropertyName.Name = "ColumnPropertyName"
            '
            'ColumnPropertyValue
            '
            Me.ColumnPropertyValue.HeaderText = "Value"
            Me.ColumnPropertyValue.Name = "ColumnPropertyValue"
            '
            'EditModelProperties
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
            Me.Controls.Add(Me.GroupBoxAccessories)
            Me.Controls.Add(Me.GroupBoxType)
            Me.Controls.Add(Me.PanelModel)
            Me.Name = "EditModelProperties"
            Me.Size = New System.Drawing.Size(356, 300)
            Me.PanelModel.ResumeLayout(False)
            Me.PanelModel.PerformLayout()
            Me.GroupBoxType.ResumeLayout(False)
            CType(Me.DataGridViewType, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GroupBoxAccessories.ResumeLayout(False)
            CType(Me.DataGridViewAccessories, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
