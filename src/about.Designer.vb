<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class about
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
        Me.NAMELABEL = New System.Windows.Forms.Label()
        Me.VERSIONLABEL = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'NAMELABEL
        '
        Me.NAMELABEL.AutoSize = True
        Me.NAMELABEL.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NAMELABEL.Location = New System.Drawing.Point(12, 12)
        Me.NAMELABEL.Name = "NAMELABEL"
        Me.NAMELABEL.Size = New System.Drawing.Size(126, 24)
        Me.NAMELABEL.TabIndex = 0
        Me.NAMELABEL.Text = "SecuriSend"
        '
        'VERSIONLABEL
        '
        Me.VERSIONLABEL.AutoSize = True
        Me.VERSIONLABEL.Location = New System.Drawing.Point(14, 48)
        Me.VERSIONLABEL.Name = "VERSIONLABEL"
        Me.VERSIONLABEL.Size = New System.Drawing.Size(42, 13)
        Me.VERSIONLABEL.TabIndex = 1
        Me.VERSIONLABEL.Text = "Version"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(197, 76)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'about
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 111)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.VERSIONLABEL)
        Me.Controls.Add(Me.NAMELABEL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "about"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About SecuriSend"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NAMELABEL As System.Windows.Forms.Label
    Friend WithEvents VERSIONLABEL As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
