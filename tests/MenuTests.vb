Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection

''' <summary>
''' Exercises the File and Help menus on each tab and checks which tabs allow printing, and which
''' links reach their handlers.
''' </summary>
Public Class MenuTests

    ''' <summary>
    ''' The expected texts keep their padding spaces exactly, since messages are compared whole.
    ''' </summary>
    Private Shared ReadOnly PreviewOnly As String = "     Print Preview ONLY works on the CAPTURE or ANALYZE Tab     "
    Private Shared ReadOnly PrintOnly As String = "     Print ONLY works on the CAPTURE or ANALYZE Tab     "

    ''' <summary>
    ''' This looks up a protected On* method on the control's runtime type and invokes it, raising
    ''' the event as a user's click would. Exceptions from the handler arrive wrapped in
    ''' TargetInvocationException.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

    <Fact>
    Public Sub PrintPreviewShowsTheCaptureAndAnalyzeGraphsOnly()
        FormRunner.RunForm(
            Sub(form)
                Dim pages As Integer = 0
                ' The Capture document adds 1 per page and the Analyze document adds 100, so a
                ' final 101 means each printed exactly one page.
                AddHandler form.PrintXtremaDocumentCapture.PrintPage, Sub(s, e) pages += 1
                AddHandler form.PrintXtremaDocumentAnalyze.PrintPage, Sub(s, e) pages += 100
                Using dialogs As New Dialogs()
                    For Each tab As Integer In {0, 1, 2, 3}
                        form.TabControlMain.SelectedIndex = tab
                        ' Only tabs 2 and 3 open a preview. The answer waits for the page count
                        ' reached on that tab (1, then 101) before closing, so the page is
                        ' rendered first.
                        If tab >= 2 Then dialogs.Answer(Sub(dialog)
                                                            FormRunner.PumpUntil(Function() pages = If(tab = 2, 1, 101))
                                                            dialog.Close()
                                                        End Sub)
                        form.mnuPrintPreview.PerformClick()
                    Next
                    ' Tabs 0 and 1 each produce the preview-only message instead of a dialog.
                    Assert.Equal({PreviewOnly, PreviewOnly}, dialogs.Messages)
                End Using
                Assert.Equal(101, pages)
            End Sub)
    End Sub

    <Fact>
    Public Sub PrintSendsTheGraphToThePrinter()
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' The number of PDFs already in the folder is counted first, so only files added by this
        ' run are counted afterwards.
        Dim before As Integer = If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf").Length, 0)
        FormRunner.RunForm(
            Sub(form)
                Using dialogs As New Dialogs()
                    For Each tab As Integer In {0, 1, 2, 3}
                        form.TabControlMain.SelectedIndex = tab
                        ' On tabs 2 and 3 the print dialog's OK is pressed. Tabs 0 and 1 give the
                        ' print-only message.
                        If tab >= 2 Then dialogs.Answer(Sub(dialog) Dialogs.Find(Of Button)(dialog, Function(b) b.Text = "OK").PerformClick())
                        form.mnuPrint.PerformClick()
                    Next
                    Assert.Equal({PrintOnly, PrintOnly}, dialogs.Messages)
                End Using
                ' Two printed graphs should add two PDF files within 60 seconds.
                Assert.True(FormRunner.PumpUntil(Function() Directory.Exists(folder) AndAlso Directory.GetFiles(folder, "*.pdf").Length = before + 2, 60000))
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgram()
        FormRunner.RunForm(
            Sub(form)
                form.mnuExit.PerformClick()
                ' The form is disposed as soon as the click returns; the later Dispose in RunForm
                ' does no harm to a disposed form.
                Assert.True(form.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpContentsAndTheReadmeLinkShowTheReadme()
        FormRunner.RunForm(
            Sub(form)
                Assert.False(form.pnlWelcome.Visible)
                form.TabControlMain.SelectedIndex = 2
                form.mnuHelpContents.PerformClick()
                ' Help Contents switches from whatever tab is open back to tab 0 and shows the
                ' welcome panel holding the readme.
                Assert.Equal(0, form.TabControlMain.SelectedIndex)
                Assert.True(form.pnlWelcome.Visible)
                Assert.StartsWith("# Norteza", form.rtbWelcome.Text)

                ' The text is cleared first so the next check proves the link loads the readme
                ' again.
                form.rtbWelcome.Clear()
                form.TabControlMain.SelectedIndex = 3
                Raise(form.lnkReadMe, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(form.lnkReadMe.Links(0)))
                Assert.Equal(0, form.TabControlMain.SelectedIndex)
                Assert.StartsWith("# Norteza", form.rtbWelcome.Text)
            End Sub)
    End Sub

    ' Mono cannot open a web address (Win32Exception), which shows that the click reached the handler.
    <Fact>
    Public Sub WelcomeLinksOpenTheirWebSites()
        FormRunner.RunForm(
            Sub(form)
                For Each link As LinkLabel In {form.lnkZENVARO, form.lnkXTREMA}
                    Dim failure As TargetInvocationException = Assert.Throws(Of TargetInvocationException)(
                        Sub() Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0))))
                    Assert.IsType(Of Win32Exception)(failure.InnerException)
                    ' Finding the stack frame named _LinkClicked shows the exception came from the
                    ' link's own handler.
                    Assert.Contains("_LinkClicked", failure.InnerException.StackTrace)
                Next
            End Sub)
    End Sub

End Class
