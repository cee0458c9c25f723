' code communication TCP
Imports System.Net
Imports System.Net.Sockets


Public Class Form_Client


#Region "Variable"
    Dim ClientSocket As TcpClient
    Dim StreamClientVersServeur As NetworkStream
    Dim DataOut() As Byte
    Dim Str As String
    Dim TempEau As Double
    Dim TempEauRetour As Double
    Dim TempMaison As Double
    Dim TempExt As Double
    Dim DureeBoisBrut As Double
    Dim DureeBois As Double
    Dim Integrale As Double
    Dim ConsEau As Double
    Dim ConsMaison As Double

#End Region

#Region "EVENT"
    Private Sub DemarrerClient(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JoinBtn.Click

        ' The polling that "arreter client" stopped starts again.
        Timer1.Start()
        Demarrer_TCP()

    End Sub

    Private Sub Arreter_Client(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Arreter_TCP()

    End Sub

    Private Sub Client_Envoyer_(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click  'envoi client

        Client_Envoyer()

    End Sub

    Private Sub Client_Receptionnner(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click ' reception client

        Client_Recevoir()

    End Sub

#End Region

#Region "Function"
    Private Sub Demarrer_TCP()

        ' The previous connection, if any, is closed before a new one is made.
        If ClientSocket IsNot Nothing Then ClientSocket.Close()
        ClientSocket = New TcpClient()
        ' A failed connect is silent; Connected stays False, so the next send retries.
        Try
            ClientSocket.Connect(IPAddress.Parse(IPserveur.Text), CInt(PortNb.Text))
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Arreter_TCP()

        ' The polling stops too, or the next tick would connect again.
        Timer1.Stop()
        ClientSocket.Close()
        ' An unconnected client is left, as after a failed connect, so "envoi" and "reception" don't
        ' use a closed one.
        ClientSocket = New TcpClient()

    End Sub

    Private Sub Client_Envoyer() 'code d'une ecriture par envoi

        ReDim DataOut(0)
        ' A command that is not a number from 0 to 255 is not sent.
        Try
            DataOut(0) = CByte(cps_TexteClinet.Text)
        Catch ex As Exception
            Exit Sub
        End Try

        ' If the link is down, or is found lost by the send, a reconnect is tried instead.
        If ClientSocket.Connected Then
            Try
                StreamClientVersServeur = ClientSocket.GetStream()
                StreamClientVersServeur.Write(DataOut, 0, DataOut.Length)
                StreamClientVersServeur.Flush()
            Catch ex As IO.IOException
                Demarrer_TCP()
            End Try
        Else
            'connexion perdue !!!
            Demarrer_TCP()

        End If
    End Sub

    Private Sub Client_Recevoir() 'code d'un lit requete

        Dim DataRecevoir(0) As Byte
        ' Nothing is read if no reply has arrived yet this tick.
        If ClientSocket.Available > 0 Then
            Dim NsClientversServeur As NetworkStream = ClientSocket.GetStream()
            ' The reply length depends on the command last sent: 3 expects 2 bytes, 100 expects
            ' 18, so Client_Envoyer must have run first.
            Select Case DataOut(0)
                Case 3
                    ReDim DataRecevoir(1)
                Case 100
                    ReDim DataRecevoir(17)
            End Select

            ' A reply split across segments is read to its end, waiting up to 0.5 s for each further part.
            Dim Lus As Integer = NsClientversServeur.Read(DataRecevoir, 0, DataRecevoir.Length)
            Do While Lus < DataRecevoir.Length AndAlso ClientSocket.Client.Poll(500000, SelectMode.SelectRead) AndAlso ClientSocket.Available > 0
                Lus += NsClientversServeur.Read(DataRecevoir, Lus, DataRecevoir.Length - Lus)
            Loop

            ' A valid 18-byte frame starts with 255 and ends with 254; anything else, the two-byte
            ' reply to 3 among them, is logged and the connection is restarted.
            If DataRecevoir.Length = 18 AndAlso DataRecevoir(0) = 255 AndAlso DataRecevoir(17) = 254 Then
                ListBox1.Items.Add("Reception OK")



                ' Each temperature is two bytes: the whole part offset by 20, then hundredths. For
                ' example, bytes 42 and 35 give 22 + 0.35 = 22.35 °C, and a first byte of 0 means
                ' -20.
                TempEau = (DataRecevoir(1) - 20) + (DataRecevoir(2) / 100)
                TempEauRetour = (DataRecevoir(3) - 20) + (DataRecevoir(4) / 100)
                TempMaison = (DataRecevoir(5) - 20) + (DataRecevoir(6) / 100)
                TempExt = (DataRecevoir(7) - 20) + (DataRecevoir(8) / 100)
                ' Wood-burning times are raw byte values, with no offset or scaling.
                DureeBoisBrut = DataRecevoir(9)
                DureeBois = DataRecevoir(10)
                Integrale = (DataRecevoir(11) - 20) + (DataRecevoir(12) / 100)
                ConsEau = (DataRecevoir(13) - 20) + (DataRecevoir(14) / 100)
                ConsMaison = (DataRecevoir(15) - 20) + (DataRecevoir(16) / 100)


                lb_time.Text = CStr(Now)
                lb_eau.Text = "Eau Sortie " & TempEau & "°C"
                lb_retour.Text = "Eau Retour " & TempEauRetour & "°C"
                lb_maison.Text = "Salon " & TempMaison & "°C"
                lb_consMaison.Text = "Cons Salon " & ConsMaison & "°C"
                lb_ConsEau.Text = "Cons Eau " & ConsEau & "°C"
                lb_Integrale.Text = "Integrale " & Integrale
                lb_Bois.Text = "Bois (" & DureeBoisBrut & ") " & DureeBois

            Else
                ListBox1.Items.Add("Redemarrage")
                ListBox1.Items.Add("0  = " & DataRecevoir(0))
                ListBox1.Items.Add(UBound(DataRecevoir) & " = " & DataRecevoir(UBound(DataRecevoir)))

                ListBox1.Items.Add("Redemarrage")
                Demarrer_TCP()
            End If


        End If

    End Sub

#End Region

    Private Sub Form_Client_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Timer1.Interval = 2000
        Timer1.Start()
        Demarrer_TCP()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' After the send, the reply is waited for up to 0.5 s before it is read, so the reply read is
        ' the one to the command just sent.
        Client_Envoyer()
        ClientSocket.Client.Poll(500000, SelectMode.SelectRead)
        Client_Recevoir()

    End Sub


    Private Sub lb_eau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb_eau.Click

    End Sub
End Class
