<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InitialSetup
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        'TextBox1
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Name = "TextBox1"
        'TextBox2
        Me.TextBox2.Location = New System.Drawing.Point(12, 42)
        Me.TextBox2.Name = "TextBox2"
        'TextBox3
        Me.TextBox3.Location = New System.Drawing.Point(12, 72)
        Me.TextBox3.Name = "TextBox3"
        'TextBox4
        Me.TextBox4.Location = New System.Drawing.Point(12, 102)
        Me.TextBox4.Name = "TextBox4"
        'CheckBox6
        Me.CheckBox6.Location = New System.Drawing.Point(12, 132)
        Me.CheckBox6.Name = "CheckBox6"
        'CheckBox7
        Me.CheckBox7.Location = New System.Drawing.Point(12, 162)
        Me.CheckBox7.Name = "CheckBox7"
        'CheckBox8
        Me.CheckBox8.Location = New System.Drawing.Point(12, 192)
        Me.CheckBox8.Name = "CheckBox8"
        'CheckBox9
        Me.CheckBox9.Location = New System.Drawing.Point(12, 222)
        Me.CheckBox9.Name = "CheckBox9"
        'InitialSetup
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(400, 272)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox7)
        Me.Controls.Add(Me.CheckBox8)
        Me.Controls.Add(Me.CheckBox9)
        Me.Name = "InitialSetup"
        Me.Text = "InitialSetup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents CheckBox9 As CheckBox
End Class
