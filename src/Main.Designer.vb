<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.url = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Check = New System.Windows.Forms.Button()
        Me.inet = New System.Windows.Forms.WebBrowser()
        Me.codesource = New System.Windows.Forms.TextBox()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.matrice = New System.Windows.Forms.TextBox()
        Me.arret = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Voir = New System.Windows.Forms.Button()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Radioheure = New System.Windows.Forms.RadioButton()
        Me.Radiominute = New System.Windows.Forms.RadioButton()
        Me.Buttontimer = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.Audionotif = New System.Windows.Forms.CheckBox()
        Me.quit = New System.Windows.Forms.Button()
        Me.visunotif = New System.Windows.Forms.CheckBox()
        Me.Notif = New System.Windows.Forms.GroupBox()
        Me.webcheck = New System.Windows.Forms.WebBrowser()
        Me.Aide = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Notif.SuspendLayout()
        Me.SuspendLayout()
        '
        'url
        '
        Me.url.Location = New System.Drawing.Point(100, 27)
        Me.url.Name = "url"
        Me.url.Size = New System.Drawing.Size(472, 20)
        Me.url.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Url paramétrée :"
        '
        'Check
        '
        Me.Check.Location = New System.Drawing.Point(237, 64)
        Me.Check.Name = "Check"
        Me.Check.Size = New System.Drawing.Size(81, 22)
        Me.Check.TabIndex = 2
        Me.Check.Text = "Lancer"
        Me.Check.UseVisualStyleBackColor = True
        '
        'inet
        '
        Me.inet.Location = New System.Drawing.Point(522, 138)
        Me.inet.MinimumSize = New System.Drawing.Size(20, 20)
        Me.inet.Name = "inet"
        Me.inet.Size = New System.Drawing.Size(241, 108)
        Me.inet.TabIndex = 3
        Me.inet.Visible = False
        '
        'codesource
        '
        Me.codesource.Location = New System.Drawing.Point(100, 119)
        Me.codesource.Multiline = True
        Me.codesource.Name = "codesource"
        Me.codesource.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.codesource.Size = New System.Drawing.Size(37, 36)
        Me.codesource.TabIndex = 4
        Me.codesource.Visible = False
        '
        'Timer
        '
        '
        'matrice
        '
        Me.matrice.Location = New System.Drawing.Point(93, 161)
        Me.matrice.Multiline = True
        Me.matrice.Name = "matrice"
        Me.matrice.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.matrice.Size = New System.Drawing.Size(46, 36)
        Me.matrice.TabIndex = 5
        Me.matrice.Visible = False
        '
        'arret
        '
        Me.arret.Location = New System.Drawing.Point(324, 64)
        Me.arret.Name = "arret"
        Me.arret.Size = New System.Drawing.Size(80, 22)
        Me.arret.TabIndex = 6
        Me.arret.Text = "Arrêter"
        Me.arret.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(66, 134)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(15, 41)
        Me.TextBox1.TabIndex = 11
        Me.TextBox1.Visible = False
        '
        'Voir
        '
        Me.Voir.Location = New System.Drawing.Point(410, 64)
        Me.Voir.Name = "Voir"
        Me.Voir.Size = New System.Drawing.Size(80, 22)
        Me.Voir.TabIndex = 12
        Me.Voir.Text = "Voir la page"
        Me.Voir.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(18, 37)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(51, 20)
        Me.NumericUpDown1.TabIndex = 14
        Me.NumericUpDown1.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Radioheure
        '
        Me.Radioheure.AutoSize = True
        Me.Radioheure.Location = New System.Drawing.Point(86, 28)
        Me.Radioheure.Name = "Radioheure"
        Me.Radioheure.Size = New System.Drawing.Size(59, 17)
        Me.Radioheure.TabIndex = 15
        Me.Radioheure.Text = "Heures"
        Me.Radioheure.UseVisualStyleBackColor = True
        '
        'Radiominute
        '
        Me.Radiominute.AutoSize = True
        Me.Radiominute.Checked = True
        Me.Radiominute.Location = New System.Drawing.Point(86, 49)
        Me.Radiominute.Name = "Radiominute"
        Me.Radiominute.Size = New System.Drawing.Size(62, 17)
        Me.Radiominute.TabIndex = 16
        Me.Radiominute.TabStop = True
        Me.Radiominute.Text = "Minutes"
        Me.Radiominute.UseVisualStyleBackColor = True
        '
        'Buttontimer
        '
        Me.Buttontimer.Location = New System.Drawing.Point(157, 28)
        Me.Buttontimer.Name = "Buttontimer"
        Me.Buttontimer.Size = New System.Drawing.Size(32, 37)
        Me.Buttontimer.TabIndex = 17
        Me.Buttontimer.Text = "Ok"
        Me.Buttontimer.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ProgressBar)
        Me.GroupBox1.Controls.Add(Me.Buttontimer)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.Radiominute)
        Me.GroupBox1.Controls.Add(Me.Radioheure)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(198, 109)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Rafraichissement"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(6, 72)
        Me.ProgressBar.Maximum = 10
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(183, 24)
        Me.ProgressBar.Step = 1
        Me.ProgressBar.TabIndex = 19
        '
        'Audionotif
        '
        Me.Audionotif.AutoSize = True
        Me.Audionotif.Checked = True
        Me.Audionotif.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Audionotif.Location = New System.Drawing.Point(23, 23)
        Me.Audionotif.Name = "Audionotif"
        Me.Audionotif.Size = New System.Drawing.Size(84, 17)
        Me.Audionotif.TabIndex = 20
        Me.Audionotif.Text = "Signal audio"
        Me.Audionotif.UseVisualStyleBackColor = True
        '
        'quit
        '
        Me.quit.Location = New System.Drawing.Point(496, 64)
        Me.quit.Name = "quit"
        Me.quit.Size = New System.Drawing.Size(80, 22)
        Me.quit.TabIndex = 21
        Me.quit.Text = "Quitter"
        Me.quit.UseVisualStyleBackColor = True
        '
        'visunotif
        '
        Me.visunotif.AutoSize = True
        Me.visunotif.Checked = True
        Me.visunotif.CheckState = System.Windows.Forms.CheckState.Checked
        Me.visunotif.Location = New System.Drawing.Point(23, 46)
        Me.visunotif.Name = "visunotif"
        Me.visunotif.Size = New System.Drawing.Size(106, 17)
        Me.visunotif.TabIndex = 22
        Me.visunotif.Text = "Message d'alerte"
        Me.visunotif.UseVisualStyleBackColor = True
        '
        'Notif
        '
        Me.Notif.Controls.Add(Me.webcheck)
        Me.Notif.Controls.Add(Me.Audionotif)
        Me.Notif.Controls.Add(Me.visunotif)
        Me.Notif.Location = New System.Drawing.Point(216, 103)
        Me.Notif.Name = "Notif"
        Me.Notif.Size = New System.Drawing.Size(149, 72)
        Me.Notif.TabIndex = 23
        Me.Notif.TabStop = False
        Me.Notif.Text = "Notification"
        '
        'webcheck
        '
        Me.webcheck.Location = New System.Drawing.Point(97, 12)
        Me.webcheck.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webcheck.Name = "webcheck"
        Me.webcheck.Size = New System.Drawing.Size(46, 47)
        Me.webcheck.TabIndex = 24
        Me.webcheck.Visible = False
        '
        'Aide
        '
        Me.Aide.Location = New System.Drawing.Point(391, 111)
        Me.Aide.Name = "Aide"
        Me.Aide.Size = New System.Drawing.Size(181, 63)
        Me.Aide.TabIndex = 24
        Me.Aide.Text = "Aide"
        Me.Aide.UseVisualStyleBackColor = True
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 183)
        Me.Controls.Add(Me.Aide)
        Me.Controls.Add(Me.Notif)
        Me.Controls.Add(Me.quit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Voir)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.arret)
        Me.Controls.Add(Me.matrice)
        Me.Controls.Add(Me.codesource)
        Me.Controls.Add(Me.inet)
        Me.Controls.Add(Me.Check)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.url)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.Text = "LeBonTracker"
        Me.TransparencyKey = System.Drawing.Color.Blue
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Notif.ResumeLayout(False)
        Me.Notif.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents url As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Check As System.Windows.Forms.Button
    Friend WithEvents inet As System.Windows.Forms.WebBrowser
    Friend WithEvents codesource As System.Windows.Forms.TextBox
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents matrice As System.Windows.Forms.TextBox
    Friend WithEvents arret As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Voir As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Radioheure As System.Windows.Forms.RadioButton
    Friend WithEvents Radiominute As System.Windows.Forms.RadioButton
    Friend WithEvents Buttontimer As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Audionotif As System.Windows.Forms.CheckBox
    Friend WithEvents quit As System.Windows.Forms.Button
    Friend WithEvents visunotif As System.Windows.Forms.CheckBox
    Friend WithEvents Notif As System.Windows.Forms.GroupBox
    Friend WithEvents webcheck As System.Windows.Forms.WebBrowser
    Friend WithEvents Aide As System.Windows.Forms.Button

End Class
