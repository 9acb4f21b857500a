<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's modal message boxes and dialogs while a test runs: a timer on the test's
''' own thread finds the newest open dialog, keeps its caption and text in Seen, and gives it the
''' next answer: a String clicks the button with that text (without '&amp;'), an Action(Of Form)
''' runs on the dialog, and with no answer left the dialog is closed. A dialog that stays open is
''' offered the next answer again.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answers As New Queue(Of Object)
    Private ReadOnly timer As New Timer With {.Interval = 150}
    Private ReadOnly baseForms As New HashSet(Of Form)
    Private ReadOnly busy As New HashSet(Of Form)
    Private failure As Exception

    Public Sub New(ByVal ParamArray answerList() As Object)
        For Each a In answerList
            answers.Enqueue(a)
        Next
        For Each f As Form In Application.OpenForms
            baseForms.Add(f)
        Next
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim top As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible AndAlso Not baseForms.Contains(f) Then top = f
        Next
        If top Is Nothing OrElse busy.Contains(top) Then Return
        busy.Add(top)
        Seen.Add(top.Text & ": " & AllText(top))
        Dim answer As Object = If(answers.Count > 0, answers.Dequeue(), Nothing)
        ' The answer runs after this tick returns, since a timer does not tick again while its
        ' handler runs and the answer may open the next dialog.
        top.BeginInvoke(New Action(Sub() Reply(top, answer)))
    End Sub

    Private Sub Reply(ByVal top As Form, ByVal answer As Object)
        Try
            If TypeOf answer Is Action(Of Form) Then
                CType(answer, Action(Of Form))(top)
            ElseIf FindButton(top, CStr(answer)) IsNot Nothing Then
                FindButton(top, CStr(answer)).PerformClick()
            Else
                top.Close()
            End If
        Catch ex As Exception
            ' A failed assertion closes the dialog and fails the test when this is disposed.
            If failure Is Nothing Then failure = ex
            top.Close()
        End Try
        busy.Remove(top)
    End Sub

    Private Shared Function AllText(ByVal c As Control) As String
        Dim s As String = ""
        ' Mono's message box paints its text, which it keeps in a private field.
        If c.GetType().Name = "MessageBoxForm" Then
            For Each field In c.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If field.FieldType Is GetType(String) Then s &= CStr(field.GetValue(c)) & " "
            Next
        End If
        For Each child As Control In c.Controls
            If Not TypeOf child Is Button Then s &= child.Text & " " & AllText(child)
        Next
        Return s
    End Function

    Private Shared Function FindButton(ByVal c As Control, ByVal text As String) As Button
        If text Is Nothing Then Return Nothing
        For Each child As Control In c.Controls
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = text Then Return CType(child, Button)
            Dim inner As Button = FindButton(child, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
        If failure IsNot Nothing Then Throw New Exception("A dialog's answer failed: " & failure.Message, failure)
    End Sub
End Class
