<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Class_playsound
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "再生"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(100, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "停止"
        '
        'Class_playsound
        '
        Me.ClientSize = New System.Drawing.Size(188, 50)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Name = "Class_playsound"
        Me.ResumeLayout(False)
    End Sub
End Class
