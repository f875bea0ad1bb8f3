<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblABN = New System.Windows.Forms.Label()
        Me.lblInstallFolder = New System.Windows.Forms.Label()
        Me.lblBackupsStatus = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblABN
        '
        Me.lblABN.AutoSize = True
        Me.lblABN.Location = New System.Drawing.Point(22, 61)
        Me.lblABN.Name = "lblABN"
        Me.lblABN.Size = New System.Drawing.Size(39, 13)
        Me.lblABN.TabIndex = 2
        Me.lblABN.Text = "Label1"
        '
        'lblInstallFolder
        '
        Me.lblInstallFolder.AutoSize = True
        Me.lblInstallFolder.Location = New System.Drawing.Point(22, 79)
        Me.lblInstallFolder.Name = "lblInstallFolder"
        Me.lblInstallFolder.Size = New System.Drawing.Size(39, 13)
        Me.lblInstallFolder.TabIndex = 3
        Me.lblInstallFolder.Text = "Label1"
        '
        'lblBackupsStatus
        '
        Me.lblBackupsStatus.AutoSize = True
        Me.lblBackupsStatus.Location = New System.Drawing.Point(22, 97)
        Me.lblBackupsStatus.Name = "lblBackupsStatus"
        Me.lblBackupsStatus.Size = New System.Drawing.Size(39, 13)
        Me.lblBackupsStatus.TabIndex = 4
        Me.lblBackupsStatus.Text = "Label1"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(301, 97)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "Close"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(22, 43)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(39, 13)
        Me.lblVersion.TabIndex = 6
        Me.lblVersion.Text = "Label1"
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.Location = New System.Drawing.Point(22, 25)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(39, 13)
        Me.lblCopyright.TabIndex = 7
        Me.lblCopyright.Text = "Label1"
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 123)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblBackupsStatus)
        Me.Controls.Add(Me.lblInstallFolder)
        Me.Controls.Add(Me.lblABN)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmAbout"
        Me.Text = "frmAbout"
        Me.TopMost = True
        Me.ControlBox = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblABN As Label
    Friend WithEvents lblInstallFolder As Label
    Friend WithEvents lblBackupsStatus As Label
    Friend WithEvents btnExit As Button
    Friend WithEvents lblVersion As Label
    Friend WithEvents lblCopyright As Label
End Class
