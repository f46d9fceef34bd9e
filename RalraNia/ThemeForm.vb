''' <summary>
''' Lets the user pick a colour scheme by name from ComboBox1 and apply it to the ribbon on Form1,
''' or close the dialog without applying anything.
''' </summary>
Public Class ThemeForm

    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click

        Dim selectedTheme As String = ComboBox1.Text

        ' Names must match exactly, including case; empty or unlisted text changes nothing, and
        ' the dialog stays open after applying.
        Select Case selectedTheme
            Case "Blue"
                Form1.RibbonControl1.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue
            Case "Silver"
                Form1.RibbonControl1.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Silver
            Case "Black"
                Form1.RibbonControl1.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black
            Case "VistaGlass"
                Form1.RibbonControl1.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.VistaGlass
        End Select

    End Sub
End Class
