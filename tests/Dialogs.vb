Imports System.Reflection

''' <summary>
''' Answers the modal dialogs that the program opens on this thread (MsgBox, InputBox, the open-file
''' dialog), in turn. A reply is a button's text, or "text|button" to type into the dialog's box
''' first. A dialog with no reply left is closed, so no test waits on one. Texts keeps each
''' dialog's message in order.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Friend ReadOnly Texts As New List(Of String)
    Private ReadOnly replies As Queue(Of String)
    Private WithEvents ticker As New Timer With {.Interval = 50}

    Friend Sub New(ByVal ParamArray answers() As String)
        replies = New Queue(Of String)(answers)
        ticker.Start()
    End Sub

    Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If dialog.Modal AndAlso dialog.Visible Then Answer(dialog)
        Next
    End Sub

    Private Sub Answer(ByVal dialog As Form)
        Dim controls As List(Of Control) = dialog.Controls.Cast(Of Control)().ToList()
        Dim message As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If message IsNot Nothing Then
            Texts.Add(CStr(message.GetValue(dialog)))
        Else
            Texts.Add(String.Join(" ", controls.OfType(Of Label)().Select(Function(l) l.Text)))
        End If
        If replies.Count = 0 Then
            dialog.Close()
            Return
        End If
        Dim reply() As String = replies.Dequeue().Split("|"c)
        If reply.Length = 2 Then
            Dim box As Control = controls.FirstOrDefault(Function(c) TypeOf c Is TextBox OrElse (c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown))
            box.Text = reply(0)
        End If
        controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = reply(reply.Length - 1)).PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub
End Class
