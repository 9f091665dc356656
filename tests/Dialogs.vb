Imports System.Reflection

' Answers the modal dialogs the program opens, from a timer that ticks inside ShowDialog:
' message boxes are closed and their texts kept; other dialogs take the queued answers in
' order, and one with no answer left is closed.
Friend Class Dialogs
    Implements IDisposable

    Friend ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents ticker As New Timer With {.Interval = 100}

    Friend Sub New()
        ticker.Start()
    End Sub

    ' A file dialog gets the name typed into its box and its Open or Save button pressed.
    Friend Sub FileName(ByVal path As String)
        answers.Enqueue(
            Sub(dialog)
                Find(Of ComboBox)(dialog, Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                Find(Of Button)(dialog, Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
            End Sub)
    End Sub

    ' A colour dialog gets the colour picked and OK pressed.
    Friend Sub Colour(ByVal picked As Color)
        answers.Enqueue(
            Sub(dialog)
                Dim picker As CommonDialog = Owner(dialog)
                CType(Field(picker, "selectedColorPanel"), Panel).BackColor = picked
                CType(Field(picker, "okButton"), Button).PerformClick()
            End Sub)
    End Sub

    ' Any other dialog (print, preview) is handed to the test.
    Friend Sub Answer(ByVal action As Action(Of Form))
        answers.Enqueue(action)
    End Sub

    Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf open Is Norteza.Form1 OrElse Not open.Visible OrElse Not handled.Add(open) Then Continue For
            ' A dialog kept by the program is shown again as the same form.
            AddHandler open.VisibleChanged, Sub(s, a) If Not open.Visible Then handled.Remove(open)
            If open.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(Field(open, "msgbox_text")))
                open.Close()
            ElseIf answers.Count > 0 Then
                answers.Dequeue()(open)
            Else
                open.Close()
            End If
        Next
    End Sub

    ' The common dialog behind a dialog form.
    Friend Shared Function Owner(ByVal dialog As Form) As CommonDialog
        Return CType(Field(dialog, "owner"), CommonDialog)
    End Function

    Friend Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Dim type As Type = target.GetType()
        Do Until type Is Nothing
            Dim info As FieldInfo = type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If info IsNot Nothing Then Return info.GetValue(target)
            type = type.BaseType
        Loop
        Throw New MissingFieldException(target.GetType().Name, name)
    End Function

    Friend Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal match As Func(Of T, Boolean)) As T
        For Each child As Control In parent.Controls
            If TypeOf child Is T AndAlso match(CType(child, T)) Then Return CType(child, T)
            Dim inner As T = Find(child, match)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub

End Class
