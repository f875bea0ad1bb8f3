<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TStaff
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
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        'ListBox1
        Me.ListBox1.Location = New System.Drawing.Point(12, 12)
        Me.ListBox1.Name = "ListBox1"
        'ListBox3
        Me.ListBox3.Location = New System.Drawing.Point(12, 42)
        Me.ListBox3.Name = "ListBox3"
        'ListBox4
        Me.ListBox4.Location = New System.Drawing.Point(12, 72)
        Me.ListBox4.Name = "ListBox4"
        'TextBox1
        Me.TextBox1.Location = New System.Drawing.Point(12, 102)
        Me.TextBox1.Name = "TextBox1"
        'TextBox2
        Me.TextBox2.Location = New System.Drawing.Point(12, 132)
        Me.TextBox2.Name = "TextBox2"
        'TextBox3
        Me.TextBox3.Location = New System.Drawing.Point(12, 162)
        Me.TextBox3.Name = "TextBox3"
        'Button2
        Me.Button2.Location = New System.Drawing.Point(12, 192)
        Me.Button2.Name = "Button2"
        'TStaff
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(400, 242)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Button2)
        Me.Name = "TStaff"
        Me.Text = "TStaff"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Button2 As Button
End Class
