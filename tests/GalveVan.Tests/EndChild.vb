' Run by ExitAndClosingTheWindowEndTheProgram in a process of its own, since End ends the
' process: leaves by the login form's Exit button ("login"), or logs in, prints Form1's title,
' then leaves by File > Exit ("menu") or by closing Form1.
Public Module EndChild
    Public Sub Main(ByVal args() As String)
        If args(0) = "login" Then
            Dim start As New frmLogin
            start.Show()
            start.btnExit.PerformClick()
        Else
            Dim main As Form1 = LogIn("demo", "demo123")
            Console.WriteLine(main.Text)
            If args(0) = "menu" Then main.MenuItem3.PerformClick() Else main.Close()
        End If
        Console.WriteLine("still running")
    End Sub
End Module
