<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartupForm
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
        Me.btnOK = New System.Windows.Forms.Button
        Me.rTxtStartup = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnOK.FlatAppearance.BorderSize = 3
        Me.btnOK.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(396, 584)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(92, 56)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'rTxtStartup
        '
        Me.rTxtStartup.BackColor = System.Drawing.SystemColors.ControlDark
        Me.rTxtStartup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rTxtStartup.Location = New System.Drawing.Point(12, -26)
        Me.rTxtStartup.Margin = New System.Windows.Forms.Padding(10)
        Me.rTxtStartup.Name = "rTxtStartup"
        Me.rTxtStartup.Size = New System.Drawing.Size(860, 601)
        Me.rTxtStartup.TabIndex = 1
        Me.rTxtStartup.Text = ""
        '
        'StartupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(884, 651)
        Me.ControlBox = False
        Me.Controls.Add(Me.rTxtStartup)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "StartupForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "NORVINIX3RCI Capacity Planner 8.87 - Machine Information"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents rTxtStartup As System.Windows.Forms.RichTextBox
End Class
