<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOPTKonfiguration
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents lblAuthentifizierungstyp As System.Windows.Forms.Label
    Friend WithEvents cmbAuthentifizierungstyp As System.Windows.Forms.ComboBox
    Friend WithEvents txtSYSProxyPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblProxy As System.Windows.Forms.Label
    Friend WithEvents butBeenden As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtSYSProxyPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtSYSProxyDomain As System.Windows.Forms.TextBox
    Friend WithEvents txtSYSProxyServer As System.Windows.Forms.TextBox
    Friend WithEvents txtSYSProxyUser As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents butSchreiben As Infragistics.Win.Misc.UltraButton

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.lblAuthentifizierungstyp = New System.Windows.Forms.Label()
        Me.cmbAuthentifizierungstyp = New System.Windows.Forms.ComboBox()
        Me.txtSYSProxyPassword2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblProxy = New System.Windows.Forms.Label()
        Me.butBeenden = New Infragistics.Win.Misc.UltraButton()
        Me.txtSYSProxyPassword = New System.Windows.Forms.TextBox()
        Me.txtSYSProxyDomain = New System.Windows.Forms.TextBox()
        Me.txtSYSProxyServer = New System.Windows.Forms.TextBox()
        Me.txtSYSProxyUser = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.butSchreiben = New Infragistics.Win.Misc.UltraButton()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.lblAuthentifizierungstyp)
        Me.UltraTabPageControl2.Controls.Add(Me.cmbAuthentifizierungstyp)
        Me.UltraTabPageControl2.Controls.Add(Me.txtSYSProxyPassword2)
        Me.UltraTabPageControl2.Controls.Add(Me.Label2)
        Me.UltraTabPageControl2.Controls.Add(Me.Label1)
        Me.UltraTabPageControl2.Controls.Add(Me.lblProxy)
        Me.UltraTabPageControl2.Controls.Add(Me.butBeenden)
        Me.UltraTabPageControl2.Controls.Add(Me.txtSYSProxyPassword)
        Me.UltraTabPageControl2.Controls.Add(Me.txtSYSProxyDomain)
        Me.UltraTabPageControl2.Controls.Add(Me.txtSYSProxyServer)
        Me.UltraTabPageControl2.Controls.Add(Me.txtSYSProxyUser)
        Me.UltraTabPageControl2.Controls.Add(Me.Label8)
        Me.UltraTabPageControl2.Controls.Add(Me.Label9)
        Me.UltraTabPageControl2.Controls.Add(Me.Label10)
        Me.UltraTabPageControl2.Controls.Add(Me.Label11)
        Me.UltraTabPageControl2.Controls.Add(Me.butSchreiben)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(469, 289)
        '
        'lblAuthentifizierungstyp
        '
        Me.lblAuthentifizierungstyp.BackColor = System.Drawing.Color.Transparent
        Me.lblAuthentifizierungstyp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuthentifizierungstyp.Location = New System.Drawing.Point(7, 191)
        Me.lblAuthentifizierungstyp.Name = "lblAuthentifizierungstyp"
        Me.lblAuthentifizierungstyp.Size = New System.Drawing.Size(128, 16)
        Me.lblAuthentifizierungstyp.TabIndex = 352
        Me.lblAuthentifizierungstyp.Text = "Authentifizierungstyp:"
        Me.lblAuthentifizierungstyp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAuthentifizierungstyp
        '
        Me.cmbAuthentifizierungstyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuthentifizierungstyp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAuthentifizierungstyp.Location = New System.Drawing.Point(139, 189)
        Me.cmbAuthentifizierungstyp.Name = "cmbAuthentifizierungstyp"
        Me.cmbAuthentifizierungstyp.Size = New System.Drawing.Size(298, 22)
        Me.cmbAuthentifizierungstyp.TabIndex = 5
        '
        'txtSYSProxyPassword2
        '
        Me.txtSYSProxyPassword2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSYSProxyPassword2.Location = New System.Drawing.Point(139, 123)
        Me.txtSYSProxyPassword2.Name = "txtSYSProxyPassword2"
        Me.txtSYSProxyPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSYSProxyPassword2.Size = New System.Drawing.Size(298, 20)
        Me.txtSYSProxyPassword2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 350
        Me.Label2.Text = "Passwort bestätigen:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(136, 170)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 348
        Me.Label1.Text = "bleibt meistens leer"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProxy
        '
        Me.lblProxy.BackColor = System.Drawing.Color.Transparent
        Me.lblProxy.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProxy.Location = New System.Drawing.Point(139, 51)
        Me.lblProxy.Name = "lblProxy"
        Me.lblProxy.Size = New System.Drawing.Size(184, 16)
        Me.lblProxy.TabIndex = 347
        Me.lblProxy.Text = "z.B.: http://192.168.0.1:80"
        Me.lblProxy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'butBeenden
        '
        Appearance1.Image = Global.ZalveVan.My.Resources.Resources.picDelete32
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance1.TextHAlignAsString = "Left"
        Appearance1.TextVAlignAsString = "Middle"
        Me.butBeenden.Appearance = Appearance1
        Me.butBeenden.BackColorInternal = System.Drawing.Color.Transparent
        Me.butBeenden.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003ToolbarButton
        Me.butBeenden.ImageSize = New System.Drawing.Size(32, 32)
        Me.butBeenden.Location = New System.Drawing.Point(349, 225)
        Me.butBeenden.Name = "butBeenden"
        Me.butBeenden.ShowFocusRect = False
        Me.butBeenden.Size = New System.Drawing.Size(88, 40)
        Me.butBeenden.TabIndex = 11
        Me.butBeenden.TabStop = False
        Me.butBeenden.Text = "Beenden"
        '
        'txtSYSProxyPassword
        '
        Me.txtSYSProxyPassword.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSYSProxyPassword.Location = New System.Drawing.Point(139, 99)
        Me.txtSYSProxyPassword.Name = "txtSYSProxyPassword"
        Me.txtSYSProxyPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSYSProxyPassword.Size = New System.Drawing.Size(298, 20)
        Me.txtSYSProxyPassword.TabIndex = 2
        '
        'txtSYSProxyDomain
        '
        Me.txtSYSProxyDomain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSYSProxyDomain.Location = New System.Drawing.Point(139, 147)
        Me.txtSYSProxyDomain.Name = "txtSYSProxyDomain"
        Me.txtSYSProxyDomain.Size = New System.Drawing.Size(298, 20)
        Me.txtSYSProxyDomain.TabIndex = 4
        '
        'txtSYSProxyServer
        '
        Me.txtSYSProxyServer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSYSProxyServer.Location = New System.Drawing.Point(139, 27)
        Me.txtSYSProxyServer.Name = "txtSYSProxyServer"
        Me.txtSYSProxyServer.Size = New System.Drawing.Size(298, 20)
        Me.txtSYSProxyServer.TabIndex = 0
        '
        'txtSYSProxyUser
        '
        Me.txtSYSProxyUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSYSProxyUser.Location = New System.Drawing.Point(139, 75)
        Me.txtSYSProxyUser.Name = "txtSYSProxyUser"
        Me.txtSYSProxyUser.Size = New System.Drawing.Size(298, 20)
        Me.txtSYSProxyUser.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(35, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Proxy Server:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(35, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Proxy Username:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(35, 101)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 16)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Proxy Passwort:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(23, 149)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 16)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Optional MS-Domain:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'butSchreiben
        '
        Appearance2.Image = Global.ZalveVan.My.Resources.Resources.picSave32
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance2.TextHAlignAsString = "Left"
        Appearance2.TextVAlignAsString = "Middle"
        Me.butSchreiben.Appearance = Appearance2
        Me.butSchreiben.BackColorInternal = System.Drawing.Color.Transparent
        Me.butSchreiben.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003ToolbarButton
        Me.butSchreiben.ImageSize = New System.Drawing.Size(32, 32)
        Me.butSchreiben.Location = New System.Drawing.Point(240, 225)
        Me.butSchreiben.Name = "butSchreiben"
        Me.butSchreiben.ShowFocusRect = False
        Me.butSchreiben.Size = New System.Drawing.Size(101, 40)
        Me.butSchreiben.TabIndex = 10
        Me.butSchreiben.TabStop = False
        Me.butSchreiben.Text = "Speichern"
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.ShowButtonSeparators = True
        Me.UltraTabControl1.ShowTabListButton = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraTabControl1.ShowToolTips = False
        Me.UltraTabControl1.Size = New System.Drawing.Size(471, 312)
        Me.UltraTabControl1.TabIndex = 346
        Me.UltraTabControl1.TabPageMargins.Left = 0
        UltraTab1.TabPage = Me.UltraTabPageControl2
        UltraTab1.Text = "Einstellungen Proxy Server"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1})
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(469, 289)
        '
        'frmOPTKonfiguration
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(471, 312)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Name = "frmOPTKonfiguration"
        Me.Text = "RENBEDOR Lizenz Proxy Einstellungen"
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.UltraTabPageControl2.PerformLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
