' Stand-in for the wood-boiler controller, a device on the network that this machine cannot have.
' It is not the controller: it only answers the client's commands so that Form_Client can run.
' Usage: Chaudiere PORT TempEau TempEauRetour TempMaison TempExt DureeBoisBrut DureeBois Integrale ConsEau ConsMaison
' It listens on 127.0.0.1 at PORT and serves each connection on its own thread. To command 100 it
' answers the 18-byte frame: 255, the nine values, 254; each value but the two wood-burning times
' (one raw byte each) is two bytes, the whole part plus 20, then the hundredths. To 3 it answers
' two bytes, those of TempEau; to any other command, nothing. It prints each command it receives.
Module Chaudiere
    Dim Valeurs() As Double

    Sub Main(ByVal args() As String)
        Valeurs = args.Skip(1).Select(Function(s) Double.Parse(s, CultureInfo.InvariantCulture)).ToArray()
        Dim ecoute As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        ecoute.Start()
        Console.WriteLine("controleur sur 127.0.0.1:" & args(0))
        Do
            Dim client As TcpClient = ecoute.AcceptTcpClient()
            Dim t As New Thread(Sub() Servir(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Private Sub Servir(ByVal client As TcpClient)
        Using client
            Dim flux As NetworkStream = client.GetStream()
            Try
                Dim commande As Integer = flux.ReadByte()
                Do While commande >= 0
                    Console.WriteLine("commande " & commande)
                    If commande = 100 Then flux.Write(Trame100(), 0, 18)
                    If commande = 3 Then flux.Write(Trame100(), 1, 2)
                    commande = flux.ReadByte()
                Loop
            Catch ex As IO.IOException
            End Try
        End Using
    End Sub

    ' 255, the nine values in the client's order, 254.
    Private Function Trame100() As Byte()
        Dim trame As New List(Of Byte) From {255}
        For i As Integer = 0 To 8
            If i = 4 OrElse i = 5 Then
                trame.Add(CByte(Valeurs(i)))
            Else
                Dim centiemes As Integer = CInt(Math.Round((Valeurs(i) + 20) * 100))
                trame.Add(CByte(centiemes \ 100))
                trame.Add(CByte(centiemes Mod 100))
            End If
        Next
        trame.Add(254)
        Return trame.ToArray()
    End Function
End Module
