''' <summary>
''' Loading the form calls Main, whose End closes the application immediately.
''' </summary>
Public Class frmMain
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Main()
    End Sub
End Class
