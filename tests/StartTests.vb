''' <summary>
''' Checks that the form opens on tab 0 of four tabs named, after trimming, Welcome, Update, Capture
''' and Analyze. It then visits each other tab, pumping 200 ms so that any fault raised by switching
''' fails the test through RunForm.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartsOnTheWelcomeTabWithAllFourTabs()
        FormRunner.RunForm(
            Sub(form)
                Dim names As New List(Of String)
                For Each page As TabPage In form.TabControlMain.TabPages
                    names.Add(page.Text.Trim())
                Next
                Assert.Equal({"Welcome", "Update", "Capture", "Analyze"}, names.ToArray())
                Assert.Equal(0, form.TabControlMain.SelectedIndex)
                For i As Integer = 1 To 3
                    form.TabControlMain.SelectedIndex = i
                    FormRunner.Pump(200)
                Next
            End Sub)
    End Sub

End Class
