Namespace Global.HyDrawDataManger

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class MigrateDatabase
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

        Friend WithEvents LabelMessage As System.Windows.Forms.Label
        Friend WithEvents ButtonOK As System.Windows.Forms.Button
        Friend WithEvents ButtonCancel As System.Windows.Forms.Button

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.LabelMessage = New System.Windows.Forms.Label()
            Me.ButtonOK = New System.Windows.Forms.Button()
            Me.ButtonCancel = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'LabelMessage
            '
            Me.LabelMessage.Location = New System.Drawing.Point(12, 12)
            Me.LabelMessage.Name = "LabelMessage"
            Me.LabelMessage.Size = New System.Drawing.Size(356, 60)
            Me.LabelMessage.TabIndex = 0
            '
            'ButtonOK
            '
            Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.ButtonOK.Location = New System.Drawing.Point(212, 80)
            Me.ButtonOK.Name = "ButtonOK"
            Me.ButtonOK.Size = New System.Drawing.Size(75, 25)
            Me.ButtonOK.TabIndex = 1
            Me.ButtonOK.Text = "OK"
            '
            'ButtonCancel
            '
            Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.ButtonCancel.Location = New System.Drawing.Point(293, 80)
            Me.ButtonCancel.Name = "ButtonCancel"
            Me.ButtonCancel.Size = New System.Drawing.Size(75, 25)
            Me.ButtonCancel.TabIndex = 2
            Me.ButtonCancel.Text = "Cancel"
            '
            'MigrateDatabase
            '
            Me.AcceptButton = Me.ButtonOK
            Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
            Me.CancelButton = Me.ButtonCancel
            Me.ClientSize = New System.Drawing.Size(380, 115)
            Me.Controls.Add(Me.LabelMessage)
            Me.Controls.Add(Me.ButtonOK)
            Me.Controls.Add(Me.ButtonCancel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "MigrateDatabase"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Migrate Data"
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
