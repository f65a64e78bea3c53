Imports System.Reflection

''' <summary>
''' Answers the modal dialogs that the program opens while a test waits in them, one answer per
''' dialog in turn: a message box gets the button of that name clicked, a file dialog gets the
''' path typed and Open or Save clicked, and an Action(Of Form) is run on any other modal form.
''' Forms open before it starts are left alone, and a dialog with no answer left is closed with
''' OK or Cancel. Message texts are kept in Shown.
''' </summary>
Public Class DialogAnswers
    Implements IDisposable

    Private ReadOnly mAnswers As New Queue(Of Object)
    Private ReadOnly mAnswered As New HashSet(Of Form)
    Private ReadOnly mTimer As New Timer With {.Interval = 50}
    Public ReadOnly Shown As New List(Of String)

    Public Sub New(ParamArray answers As Object())
        For Each answer In answers
            mAnswers.Enqueue(answer)
        Next
        mAnswered.UnionWith(Application.OpenForms.Cast(Of Form))
        AddHandler mTimer.Tick, AddressOf Tick
        mTimer.Start()
    End Sub

    Public ReadOnly Property Text As String
        Get
            Return String.Join(vbLf, Shown)
        End Get
    End Property

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse mAnswered.Contains(f) Then Continue For
            mAnswered.Add(f)
            Dim answer As Object = If(mAnswers.Count > 0, mAnswers.Dequeue(), Nothing)
            Dim kind As String = f.GetType().Name
            If kind = "MessageBoxForm" Then
                Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(f.Text & ": " & CStr(If(field Is Nothing, "", field.GetValue(f))))
                Click(f, If(CStr(answer), "OK"), "Cancel")
            ElseIf kind = "DialogForm" AndAlso TypeOf answer Is String Then
                Dim name = AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                name.Text = CStr(answer)
                Click(f, "Open", "Save")
            ElseIf TypeOf answer Is Action(Of Form) Then
                DirectCast(answer, Action(Of Form))(f)
            Else
                f.DialogResult = DialogResult.Cancel
            End If
            Return
        Next
    End Sub

    Private Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) {k}.Concat(AllControls(k)))
    End Function

    Private Shared Sub Click(f As Form, ParamArray names As String())
        For Each name In names
            Dim button = AllControls(f).OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = name)
            If button IsNot Nothing Then
                button.PerformClick()
                Return
            End If
        Next
        f.DialogResult = DialogResult.Cancel
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        mTimer.Dispose()
    End Sub
End Class
