<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnShowError = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnShowError
        '
        Me.btnShowError.Location = New System.Drawing.Point(12, 12)
        Me.btnShowError.Name = "btnShowError"
        Me.btnShowError.Size = New System.Drawing.Size(156, 23)
        Me.btnShowError.TabIndex = 0
        Me.btnShowError.Text = "Show Error"
        Me.btnShowError.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(180, 47)
        Me.Controls.Add(Me.btnShowError)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnShowError As System.Windows.Forms.Button

End Class
