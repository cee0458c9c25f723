' Form_Client as the program joins it, against a listener of the test's own on 127.0.0.1.
Public Class Form_ClientTests
    Implements IDisposable

    Private ReadOnly Ecoute As New TcpListener(IPAddress.Loopback, 0)
    Private ReadOnly Client As New Form_Client()

    Public Sub New()
        Ecoute.Start()
        Client.IPserveur.Text = "127.0.0.1"
        Client.PortNb.Text = CStr(CType(Ecoute.LocalEndpoint, IPEndPoint).Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Client.Dispose()
        Ecoute.Stop()
    End Sub

    ' Shows the form, which connects and starts Timer1; a hand job (no interval) stops the timer.
    Private Sub Montrer(Optional ByVal intervalle As Integer = 0)
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Client.Show()
        If intervalle > 0 Then Client.Timer1.Interval = intervalle Else Client.Timer1.Stop()
    End Sub

    ' Runs the form's message loop until the condition holds.
    Private Sub Pomper(ByVal condition As Func(Of Boolean))
        Dim fin As Date = Now.AddSeconds(10)
        Do Until condition()
            Assert.True(Now < fin, "time out")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Private Function Accepter() As TcpClient
        Dim connexion = Ecoute.AcceptTcpClientAsync()
        Pomper(Function() connexion.IsCompleted)
        Return connexion.Result
    End Function

    ' The next byte the client sends, or -1 when it closes the connection.
    Private Function Lire(ByVal connexion As TcpClient) As Integer
        Dim octet(0) As Byte
        Dim lu = connexion.GetStream().ReadAsync(octet, 0, 1)
        Pomper(Function() lu.IsCompleted)
        Return If(lu.Result = 0, -1, octet(0))
    End Function

    Private Shared ReadOnly Trame() As Byte = {255, 42, 35, 38, 50, 14, 70, 23, 40, 12, 7, 21, 50, 80, 0, 40, 0, 254}

    ' Shows the form with a fast Timer1, answers its first 100 with Trame and waits for "Reception OK".
    Private Function Sonder() As TcpClient
        Montrer(600)
        Dim connexion = Accepter()
        Assert.Equal(100, Lire(connexion))
        connexion.GetStream().Write(Trame, 0, 18)
        Pomper(Function() Client.ListBox1.Items.Contains("Reception OK"))
        Return connexion
    End Function

    <Fact>
    Public Sub Poll_DecodesTheFrameIntoTheLabels()
        Sonder()
        Assert.Equal("Eau Sortie 22.35°C", Client.lb_eau.Text)
        Assert.Equal("Eau Retour 18.5°C", Client.lb_retour.Text)
        Assert.Equal("Salon -5.3°C", Client.lb_maison.Text)
        Assert.Equal("Cons Salon 20°C", Client.lb_consMaison.Text)
        Assert.Equal("Cons Eau 60°C", Client.lb_ConsEau.Text)
        Assert.Equal("Integrale 1.5", Client.lb_Integrale.Text)
        Assert.Equal("Bois (12) 7", Client.lb_Bois.Text)
    End Sub

    ' A reply that is not a valid 18-byte frame is logged and the client connects again.
    <Theory>
    <InlineData("3", 2)>
    <InlineData("100", 18)>
    Public Sub BadReply_IsLoggedAndTheClientReconnects(ByVal commande As String, ByVal longueur As Integer)
        Client.cps_TexteClinet.Text = commande
        Montrer(600)
        Dim connexion = Accepter()
        Assert.Equal(CInt(commande), Lire(connexion))
        Dim reponse(longueur - 1) As Byte
        reponse(0) = 255
        connexion.GetStream().Write(reponse, 0, longueur)
        Pomper(Function() Client.ListBox1.Items.Contains("Redemarrage"))
        Assert.Equal(CInt(commande), Lire(Accepter()))
    End Sub

    ' The server closes the link after a first reply: the ticks go on and the client connects again.
    <Fact>
    Public Sub LostLink_LeadsToAReconnect()
        Sonder().Close()
        Assert.Equal(100, Lire(Accepter()))
    End Sub

    ' "demarrer client" with no address is caught and leaves the client unconnected; corrected, it connects.
    <Fact>
    Public Sub Demarrer_ConnectsToTheTypedAddress()
        Client.IPserveur.Text = ""
        Montrer()
        Client.JoinBtn.PerformClick()
        Assert.False(Ecoute.Pending())
        Client.IPserveur.Text = "127.0.0.1"
        Client.JoinBtn.PerformClick()
        Accepter()
    End Sub

    ' "arreter client" closes the connection and stops the polling until "demarrer client";
    ' "reception" meanwhile finds nothing to read.
    <Fact>
    Public Sub Arreter_ClosesTheConnection()
        Montrer(600)
        Dim connexion = Accepter()
        Assert.Equal(100, Lire(connexion))
        Client.Button3.PerformClick()
        Assert.Equal(-1, Lire(connexion))
        Dim fin As Date = Now.AddSeconds(1.5)
        Pomper(Function() Now > fin)
        Assert.False(Ecoute.Pending())
        Client.Button6.PerformClick()
        Client.JoinBtn.PerformClick()
        Assert.Equal(100, Lire(Accepter()))
    End Sub

    ' "envoi" sends the typed byte, and nothing for text that is not one; "reception" decodes the
    ' reply to 100, which comes in two parts 0.3 s apart, into the labels.
    <Fact>
    Public Sub EnvoiAndReception_SendTheTypedCommandAndDecodeTheReply()
        Montrer()
        Dim connexion = Accepter()
        Client.cps_TexteClinet.Text = "abc"
        Client.Button4.PerformClick()
        Client.cps_TexteClinet.Text = "7"
        Client.Button4.PerformClick()
        Assert.Equal(7, Lire(connexion))
        Client.cps_TexteClinet.Text = "100"
        Client.Button4.PerformClick()
        Assert.Equal(100, Lire(connexion))
        connexion.GetStream().Write(Trame, 0, 9)
        Task.Delay(300).ContinueWith(Sub() connexion.GetStream().Write(Trame, 9, 9))
        Pomper(Function()
                   Client.Button6.PerformClick()
                   Return Client.ListBox1.Items.Count > 0
               End Function)
        Assert.Equal("Reception OK", Client.ListBox1.Items(0))
        Assert.Equal("Eau Sortie 22.35°C", Client.lb_eau.Text)
    End Sub
End Class
