Imports System.Reflection

' Answers the modal dialogs and message boxes that Form1 opens. Under Mono each is a form in
' Application.OpenForms; a timer on the test's thread, started before the click, fills in the file
' name and presses Save or Open (Cancel when no file name is given), and presses OK on each message
' box, keeping its text.
Friend Class DialogAnswerer
    Implements IDisposable

    Private WithEvents timer As New Timer With {.Interval = 50}
    Private ReadOnly fileName As String
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(ByVal fileName As String)
        Me.fileName = fileName
        timer.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If TypeOf dialog Is Form1 Then Continue For
            Dim controls = dialog.Controls.Cast(Of Control)()
            Dim buttons = controls.OfType(Of Button)()
            Dim ok = buttons.FirstOrDefault(Function(b) b.Text = "OK")
            If ok IsNot Nothing Then
                Dim textField = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(CStr(textField.GetValue(dialog)))
                ok.PerformClick()
            ElseIf fileName Is Nothing Then
                buttons.First(Function(b) b.Text = "Cancel").PerformClick()
            Else
                controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                buttons.First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
