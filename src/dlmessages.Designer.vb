<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlmessages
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
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TOTALDOWNLOAD = New System.Windows.Forms.Label()
        Me.AMOUNTDOWNLOAD = New System.Windows.Forms.Label()
        Me.CLOSEBUTTON = New System.Windows.Forms.Button()
        Me.PROGRESSSTATUS = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 144)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(256, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(249, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Downloading Messages from Server"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Total to Download"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Amount Downloaded"
        '
        'TOTALDOWNLOAD
        '
        Me.TOTALDOWNLOAD.AutoSize = True
        Me.TOTALDOWNLOAD.Location = New System.Drawing.Point(123, 44)
        Me.TOTALDOWNLOAD.Name = "TOTALDOWNLOAD"
        Me.TOTALDOWNLOAD.Size = New System.Drawing.Size(54, 13)
        Me.TOTALDOWNLOAD.TabIndex = 4
        Me.TOTALDOWNLOAD.Text = "Loading..."
        '
        'AMOUNTDOWNLOAD
        '
        Me.AMOUNTDOWNLOAD.AutoSize = True
        Me.AMOUNTDOWNLOAD.Location = New System.Drawing.Point(123, 60)
        Me.AMOUNTDOWNLOAD.Name = "AMOUNTDOWNLOAD"
        Me.AMOUNTDOWNLOAD.Size = New System.Drawing.Size(54, 13)
        Me.AMOUNTDOWNLOAD.TabIndex = 5
        Me.AMOUNTDOWNLOAD.Text = "Loading..."
        '
        'CLOSEBUTTON
        '
        Me.CLOSEBUTTON.Location = New System.Drawing.Point(193, 115)
        Me.CLOSEBUTTON.Name = "CLOSEBUTTON"
        Me.CLOSEBUTTON.Size = New System.Drawing.Size(75, 23)
        Me.CLOSEBUTTON.TabIndex = 6
        Me.CLOSEBUTTON.Text = "Close"
        Me.CLOSEBUTTON.UseVisualStyleBackColor = True
        Me.CLOSEBUTTON.Visible = False
        '
        'PROGRESSSTATUS
        '
        Me.PROGRESSSTATUS.AutoSize = True
        Me.PROGRESSSTATUS.Location = New System.Drawing.Point(9, 120)
        Me.PROGRESSSTATUS.Name = "PROGRESSSTATUS"
        Me.PROGRESSSTATUS.Size = New System.Drawing.Size(118, 13)
        Me.PROGRESSSTATUS.TabIndex = 7
        Me.PROGRESSSTATUS.Text = "Messages Downloaded"
        Me.PROGRESSSTATUS.Visible = False
        '
        'dlmessages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(280, 179)
        Me.ControlBox = False
        Me.Controls.Add(Me.PROGRESSSTATUS)
        Me.Controls.Add(Me.CLOSEBUTTON)
        Me.Controls.Add(Me.AMOUNTDOWNLOAD)
        Me.Controls.Add(Me.TOTALDOWNLOAD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "dlmessages"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Downloading Messages..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TOTALDOWNLOAD As System.Windows.Forms.Label
    Friend WithEvents AMOUNTDOWNLOAD As System.Windows.Forms.Label
    Friend WithEvents CLOSEBUTTON As System.Windows.Forms.Button
    Friend WithEvents PROGRESSSTATUS As System.Windows.Forms.Label
End Class
