Imports Brarevia.NetSubclass

' Writes each left click in the window before and after its default handling, posts it back with a
' return value, and writes it again when that arrives.
Public Class ExampleForm
    Inherits Form

    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private WithEvents _subclass As SubclassWindow

    Private Sub ExampleForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        _subclass = New SubclassWindow(Me.Handle)
        _subclass.Filters.Add(WM_LBUTTONDOWN)
    End Sub

    Private Sub ExampleForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        _subclass.Dispose()
    End Sub

    Private Sub Subclass_MessageBefore(ByRef m As Message, ByRef Handled As Boolean, ByRef ReturnValue As Integer) Handles _subclass.MessageBefore
        Console.WriteLine("MessageBefore " & m.Msg)
        ReturnValue = 42
    End Sub

    Private Sub Subclass_MessageAfter(ByRef m As Message, ByRef ReturnValue As Integer) Handles _subclass.MessageAfter
        Console.WriteLine("MessageAfter " & m.Msg)
    End Sub

    Private Sub Subclass_MessagePosted(ByVal wParam As Integer, ByVal lParam As Integer) Handles _subclass.MessagePosted
        Console.WriteLine("MessagePosted " & wParam & " " & lParam)
    End Sub

    <STAThread()>
    Public Shared Sub Main()
        Application.Run(New ExampleForm())
    End Sub
End Class
