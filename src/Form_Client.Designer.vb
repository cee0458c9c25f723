<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Client
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cps_TexteClinet = New System.Windows.Forms.TextBox()
        Me.IPserveur = New System.Windows.Forms.TextBox()
        Me.PortNb = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.JoinBtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lb_fond = New System.Windows.Forms.Label()
        Me.lb_eau = New System.Windows.Forms.Label()
        Me.lb_retour = New System.Windows.Forms.Label()
        Me.lb_maison = New System.Windows.Forms.Label()
        Me.lb_consMaison = New System.Windows.Forms.Label()
        Me.lb_ConsEau = New System.Windows.Forms.Label()
        Me.lb_Integrale = New System.Windows.Forms.Label()
        Me.lb_Bois = New System.Windows.Forms.Label()
        Me.lb_time = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'cps_TexteClinet
        '
        Me.cps_TexteClinet.Location = New System.Drawing.Point(112, 62)
        Me.cps_TexteClinet.Name = "cps_TexteClinet"
        Me.cps_TexteClinet.Size = New System.Drawing.Size(116, 20)
        Me.cps_TexteClinet.TabIndex = 17
        Me.cps_TexteClinet.Text = "100"
        '
        'IPserveur
        '
        Me.IPserveur.Location = New System.Drawing.Point(121, 26)
        Me.IPserveur.Name = "IPserveur"
        Me.IPserveur.Size = New System.Drawing.Size(142, 20)
        Me.IPserveur.TabIndex = 18
        Me.IPserveur.Text = "192.168.0.125"
        '
        'PortNb
        '
        Me.PortNb.Location = New System.Drawing.Point(32, 26)
        Me.PortNb.Name = "PortNb"
        Me.PortNb.Size = New System.Drawing.Size(74, 20)
        Me.PortNb.TabIndex = 16
        Me.PortNb.Text = "80"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(383, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(106, 39)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "arreter client"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(244, 52)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(71, 39)
        Me.Button6.TabIndex = 9
        Me.Button6.Text = "reception"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(32, 52)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(71, 39)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = "envoi"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'JoinBtn
        '
        Me.JoinBtn.Location = New System.Drawing.Point(269, 7)
        Me.JoinBtn.Name = "JoinBtn"
        Me.JoinBtn.Size = New System.Drawing.Size(108, 39)
        Me.JoinBtn.TabIndex = 11
        Me.JoinBtn.Text = "demarrer client"
        Me.JoinBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "No Port"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(118, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "adresse IP serveur"
        '
        'Timer1
        '
        '
        'lb_fond
        '
        Me.lb_fond.BackColor = System.Drawing.Color.Khaki
        Me.lb_fond.Location = New System.Drawing.Point(266, 125)
        Me.lb_fond.Name = "lb_fond"
        Me.lb_fond.Size = New System.Drawing.Size(166, 231)
        Me.lb_fond.TabIndex = 22
        Me.lb_fond.Text = " "
        '
        'lb_eau
        '
        Me.lb_eau.BackColor = System.Drawing.Color.Cornsilk
        Me.lb_eau.Location = New System.Drawing.Point(174, 234)
        Me.lb_eau.Name = "lb_eau"
        Me.lb_eau.Size = New System.Drawing.Size(137, 24)
        Me.lb_eau.TabIndex = 23
        Me.lb_eau.Text = "Label3"
        Me.lb_eau.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_retour
        '
        Me.lb_retour.BackColor = System.Drawing.Color.Cornsilk
        Me.lb_retour.Location = New System.Drawing.Point(174, 270)
        Me.lb_retour.Name = "lb_retour"
        Me.lb_retour.Size = New System.Drawing.Size(137, 24)
        Me.lb_retour.TabIndex = 24
        Me.lb_retour.Text = "Label3"
        Me.lb_retour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_maison
        '
        Me.lb_maison.BackColor = System.Drawing.Color.Cornsilk
        Me.lb_maison.Location = New System.Drawing.Point(45, 152)
        Me.lb_maison.Name = "lb_maison"
        Me.lb_maison.Size = New System.Drawing.Size(137, 24)
        Me.lb_maison.TabIndex = 25
        Me.lb_maison.Text = "Label3"
        Me.lb_maison.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_consMaison
        '
        Me.lb_consMaison.BackColor = System.Drawing.Color.Cornsilk
        Me.lb_consMaison.Location = New System.Drawing.Point(45, 186)
        Me.lb_consMaison.Name = "lb_consMaison"
        Me.lb_consMaison.Size = New System.Drawing.Size(137, 24)
        Me.lb_consMaison.TabIndex = 26
        Me.lb_consMaison.Text = "Label3"
        Me.lb_consMaison.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_ConsEau
        '
        Me.lb_ConsEau.BackColor = System.Drawing.Color.Cornsilk
        Me.lb_ConsEau.Location = New System.Drawing.Point(367, 152)
        Me.lb_ConsEau.Name = "lb_ConsEau"
        Me.lb_ConsEau.Size = New System.Drawing.Size(137, 24)
        Me.lb_ConsEau.TabIndex = 27
        Me.lb_ConsEau.Text = "Label3"
        Me.lb_ConsEau.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_Integrale
        '
        Me.lb_Integrale.BackColor = System.Drawing.Color.Cornsilk
        Me.lb_Integrale.Location = New System.Drawing.Point(367, 186)
        Me.lb_Integrale.Name = "lb_Integrale"
        Me.lb_Integrale.Size = New System.Drawing.Size(137, 24)
        Me.lb_Integrale.TabIndex = 28
        Me.lb_Integrale.Text = "Label3"
        Me.lb_Integrale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_Bois
        '
        Me.lb_Bois.BackColor = System.Drawing.Color.Cornsilk
        Me.lb_Bois.Location = New System.Drawing.Point(367, 221)
        Me.lb_Bois.Name = "lb_Bois"
        Me.lb_Bois.Size = New System.Drawing.Size(137, 24)
        Me.lb_Bois.TabIndex = 29
        Me.lb_Bois.Text = "Label3"
        Me.lb_Bois.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_time
        '
        Me.lb_time.BackColor = System.Drawing.Color.Cornsilk
        Me.lb_time.Location = New System.Drawing.Point(143, 101)
        Me.lb_time.Name = "lb_time"
        Me.lb_time.Size = New System.Drawing.Size(221, 24)
        Me.lb_time.TabIndex = 30
        Me.lb_time.Text = "Label3"
        Me.lb_time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(538, 81)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(178, 290)
        Me.ListBox1.TabIndex = 31
        '
        'Form_Client
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(733, 396)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.lb_time)
        Me.Controls.Add(Me.lb_Bois)
        Me.Controls.Add(Me.lb_Integrale)
        Me.Controls.Add(Me.lb_ConsEau)
        Me.Controls.Add(Me.lb_consMaison)
        Me.Controls.Add(Me.lb_maison)
        Me.Controls.Add(Me.lb_retour)
        Me.Controls.Add(Me.lb_eau)
        Me.Controls.Add(Me.lb_fond)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cps_TexteClinet)
        Me.Controls.Add(Me.IPserveur)
        Me.Controls.Add(Me.PortNb)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.JoinBtn)
        Me.Name = "Form_Client"
        Me.Text = "Client"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cps_TexteClinet As System.Windows.Forms.TextBox
    Friend WithEvents IPserveur As System.Windows.Forms.TextBox
    Friend WithEvents PortNb As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents JoinBtn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lb_fond As System.Windows.Forms.Label
    Friend WithEvents lb_eau As System.Windows.Forms.Label
    Friend WithEvents lb_retour As System.Windows.Forms.Label
    Friend WithEvents lb_maison As System.Windows.Forms.Label
    Friend WithEvents lb_consMaison As System.Windows.Forms.Label
    Friend WithEvents lb_ConsEau As System.Windows.Forms.Label
    Friend WithEvents lb_Integrale As System.Windows.Forms.Label
    Friend WithEvents lb_Bois As System.Windows.Forms.Label
    Friend WithEvents lb_time As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

End Class
