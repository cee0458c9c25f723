' The start: the server's address and port, when given on the command line, replace the
' designer's before the form loads and connects.
Module Start
    Sub Main(ByVal args() As String)
        Dim client As New Form_Client()
        If args.Length >= 2 Then
            client.IPserveur.Text = args(0)
            client.PortNb.Text = args(1)
        End If
        Application.Run(client)
    End Sub
End Module
