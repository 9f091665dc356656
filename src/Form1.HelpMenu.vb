Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Menu Handlers (alphabetical)"

    ''' <summary>
    ''' Help Contents and the Welcome tab's README link show the README.md that ships beside the
    ''' program on the Welcome tab.
    ''' </summary>
    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click, lnkReadMe.LinkClicked
        rtbWelcome.LoadFile(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(Form1).Assembly.Location), "README.md"), RichTextBoxStreamType.PlainText)
        pnlWelcome.Visible = True
        rtbWelcome.Visible = True
        TabControlMain.SelectedIndex = 0
    End Sub


#End Region

End Class
