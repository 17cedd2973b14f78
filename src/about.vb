''' <summary>
''' Window that shows the product name and assembly version when it loads, and closes when its
''' button is clicked.
''' </summary>
Public Class about

    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NAMELABEL.Text = Me.ProductName
        VERSIONLABEL.Text = "Version " & Me.GetType().Assembly.GetName().Version.ToString
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
