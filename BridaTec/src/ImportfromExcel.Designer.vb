Namespace Global.HyDraw_ImportModelData

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ImportfromExcel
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

        Friend WithEvents LabelFileName As System.Windows.Forms.Label
        Friend WithEvents TextFileName As System.Windows.Forms.TextBox
        Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
        Friend WithEvents ButtonOK As System.Windows.Forms.Button
        Friend WithEvents ButtonCancel As System.Windows.Forms.Button
        Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.LabelFileName = New System.Windows.Forms.Label()
            Me.TextFileName = New System.Windows.Forms.TextBox()
            Me.ButtonBrowse = New System.Windows.Forms.Button()
            Me.ButtonOK = New System.Windows.Forms.Button()
            Me.ButtonCancel = New System.Windows.Forms.Button()
            Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
            Me.SuspendLayout()
            '
            'LabelFileName
            '
            Me.LabelFileName.AutoSize = True
            Me.LabelFileName.Location = New System.Drawing.Point(9, 9)
            Me.LabelFileName.Name = "LabelFileName"
            Me.LabelFileName.Size = New System.Drawing.Size(210, 13)
            Me.LabelFileName.TabIndex = 0
            Me.LabelFileName.Text = "Workbook (model code, description, manufacturer, properties)"
            '
            'TextFileName
            '
            Me.TextFileName.Location = New System.Drawing.Point(12, 28)
            Me.TextFileName.Name = "TextFileName"
            Me.TextFileName.Size = New System.Drawing.Size(330, 20)
            Me.TextFileName.TabIndex = 1
            '
            'ButtonBrowse
            '
            Me.ButtonBrowse.Location = New System.Drawing.Point(348, 26)
            Me.ButtonBrowse.Name = "ButtonBrowse"
            Me.ButtonBrowse.Size = New System.Drawing.Size(75, 25)
            Me.ButtonBrowse.TabIndex = 2
            Me.ButtonBrowse.Text = "Browse..."
            '
            'ButtonOK
            '
            Me.ButtonOK.Location = New System.Drawing.Point(267, 64)
            Me.ButtonOK.Name = "ButtonOK"
            Me.ButtonOK.Size = New System.Drawing.Size(75, 25)
            Me.ButtonOK.TabIndex = 3
            Me.ButtonOK.Text = "Import"
            '
            'ButtonCancel
            '
            Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.ButtonCancel.Location = New System.Drawing.Point(348, 64)
            Me.ButtonCancel.Name = "ButtonCancel"
            Me.ButtonCancel.Size = New System.Drawing.Size(75, 25)
            Me.ButtonCancel.TabIndex = 4
            Me.ButtonCancel.Text = "Cancel"
            '
            'OpenFileDialog1
            '
            Me.OpenFileDialog1.Filter = "Excel workbooks (*.xls;*.xlsx)|*.xls;*.xlsx"
            '
            'ImportfromExcel
            '
            Me.AcceptButton = Me.ButtonOK
            Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
            Me.CancelButton = Me.ButtonCancel
            Me.ClientSize = New System.Drawing.Size(435, 100)
            Me.Controls.Add(Me.LabelFileName)
            Me.Controls.Add(Me.TextFileName)
            Me.Controls.Add(Me.ButtonBrowse)
            Me.Controls.Add(Me.ButtonOK)
            Me.Controls.Add(Me.ButtonCancel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "ImportfromExcel"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Import Model Data"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class
End Namespace
