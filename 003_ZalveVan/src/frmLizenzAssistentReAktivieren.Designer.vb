<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLizenzAssistentReAktivieren
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabGesamt As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tabSeite01 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents butTab1Proxy As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butTab1Reaktivieren As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblTab1Lizenzschluessel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents butTab1Abbruch As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgLizenzen As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents butTab1Weiter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents timStart As System.Windows.Forms.Timer
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Appearance7 = New Infragistics.Win.Appearance()
        Me.tabSeite01 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.butTab1Weiter = New Infragistics.Win.Misc.UltraButton()
        Me.dgLizenzen = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.butTab1Abbruch = New Infragistics.Win.Misc.UltraButton()
        Me.lblTab1Lizenzschluessel = New Infragistics.Win.Misc.UltraLabel()
        Me.butTab1Proxy = New Infragistics.Win.Misc.UltraButton()
        Me.butTab1Reaktivieren = New Infragistics.Win.Misc.UltraButton()
        Me.tabGesamt = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.timStart = New System.Windows.Forms.Timer(Me.components)
        Me.tabSeite01.SuspendLayout()
        CType(Me.dgLizenzen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabGesamt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGesamt.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabSeite01
        '
        Me.tabSeite01.Controls.Add(Me.butTab1Weiter)
        Me.tabSeite01.Controls.Add(Me.dgLizenzen)
        Me.tabSeite01.Controls.Add(Me.butTab1Abbruch)
        Me.tabSeite01.Controls.Add(Me.lblTab1Lizenzschluessel)
        Me.tabSeite01.Controls.Add(Me.butTab1Proxy)
        Me.tabSeite01.Controls.Add(Me.butTab1Reaktivieren)
        Me.tabSeite01.Location = New System.Drawing.Point(1, 51)
        Me.tabSeite01.Name = "tabSeite01"
        Me.tabSeite01.Size = New System.Drawing.Size(598, 308)
        '
        'butTab1Weiter
        '
        Appearance1.Image = My.Resources.Resources.butWeiter
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance1.TextHAlignAsString = "Left"
        Appearance1.TextVAlignAsString = "Middle"
        Me.butTab1Weiter.Appearance = Appearance1
        Me.butTab1Weiter.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab1Weiter.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butTab1Weiter.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTab1Weiter.ImageSize = New System.Drawing.Size(24, 24)
        Me.butTab1Weiter.Location = New System.Drawing.Point(476, 149)
        Me.butTab1Weiter.Name = "butTab1Weiter"
        Me.butTab1Weiter.ShowFocusRect = false
        Me.butTab1Weiter.Size = New System.Drawing.Size(111, 42)
        Me.butTab1Weiter.TabIndex = 371
        Me.butTab1Weiter.Text = "Weiter"
        Me.butTab1Weiter.Visible = false
        '
        'dgLizenzen
        '
        Me.dgLizenzen.DisplayLayout.InterBandSpacing = 10
        Me.dgLizenzen.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        Me.dgLizenzen.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgLizenzen.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.dgLizenzen.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.dgLizenzen.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgLizenzen.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgLizenzen.DisplayLayout.UseFixedHeaders = true
        Me.dgLizenzen.Location = New System.Drawing.Point(11, 36)
        Me.dgLizenzen.Name = "dgLizenzen"
        Me.dgLizenzen.Size = New System.Drawing.Size(576, 87)
        Me.dgLizenzen.TabIndex = 370
        '
        'butTab1Abbruch
        '
        Appearance2.FontData.Name = "Verdana"
        Appearance2.Image = My.Resources.Resources.picDelete24
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance2.TextHAlignAsString = "Center"
        Appearance2.TextVAlignAsString = "Middle"
        Me.butTab1Abbruch.Appearance = Appearance2
        Me.butTab1Abbruch.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab1Abbruch.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butTab1Abbruch.ImageSize = New System.Drawing.Size(24, 24)
        Me.butTab1Abbruch.Location = New System.Drawing.Point(101, 197)
        Me.butTab1Abbruch.Name = "butTab1Abbruch"
        Me.butTab1Abbruch.ShowFocusRect = false
        Me.butTab1Abbruch.Size = New System.Drawing.Size(107, 42)
        Me.butTab1Abbruch.TabIndex = 367
        Me.butTab1Abbruch.Text = "Abbrechen"
        Me.butTab1Abbruch.Visible = false
        '
        'lblTab1Lizenzschluessel
        '
        Appearance5.TextHAlignAsString = "Left"
        Me.lblTab1Lizenzschluessel.Appearance = Appearance5
        Me.lblTab1Lizenzschluessel.AutoSize = true
        Me.lblTab1Lizenzschluessel.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblTab1Lizenzschluessel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTab1Lizenzschluessel.Location = New System.Drawing.Point(11, 12)
        Me.lblTab1Lizenzschluessel.Name = "lblTab1Lizenzschluessel"
        Me.lblTab1Lizenzschluessel.Size = New System.Drawing.Size(110, 18)
        Me.lblTab1Lizenzschluessel.TabIndex = 365
        Me.lblTab1Lizenzschluessel.Text = "Lizenzen Abo:"
        '
        'butTab1Proxy
        '
        Appearance3.Image = My.Resources.Resources.picFirewallInternet32
        Appearance3.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance3.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.TextVAlignAsString = "Middle"
        Me.butTab1Proxy.Appearance = Appearance3
        Me.butTab1Proxy.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab1Proxy.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butTab1Proxy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTab1Proxy.ImageSize = New System.Drawing.Size(32, 32)
        Me.butTab1Proxy.Location = New System.Drawing.Point(11, 197)
        Me.butTab1Proxy.Name = "butTab1Proxy"
        Me.butTab1Proxy.ShowFocusRect = false
        Me.butTab1Proxy.Size = New System.Drawing.Size(84, 42)
        Me.butTab1Proxy.TabIndex = 363
        Me.butTab1Proxy.Text = "Proxy"
        Me.butTab1Proxy.Visible = false
        '
        'butTab1Reaktivieren
        '
        Appearance4.Image = My.Resources.Resources.picProtectOkInternet32
        Appearance4.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance4.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance4.TextHAlignAsString = "Left"
        Appearance4.TextVAlignAsString = "Middle"
        Me.butTab1Reaktivieren.Appearance = Appearance4
        Me.butTab1Reaktivieren.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab1Reaktivieren.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butTab1Reaktivieren.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTab1Reaktivieren.ImageSize = New System.Drawing.Size(32, 32)
        Me.butTab1Reaktivieren.Location = New System.Drawing.Point(327, 197)
        Me.butTab1Reaktivieren.Name = "butTab1Reaktivieren"
        Me.butTab1Reaktivieren.ShowFocusRect = false
        Me.butTab1Reaktivieren.Size = New System.Drawing.Size(260, 42)
        Me.butTab1Reaktivieren.TabIndex = 362
        Me.butTab1Reaktivieren.Text = "Lizenz reaktivieren"
        Me.butTab1Reaktivieren.Visible = false
        '
        'tabGesamt
        '
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Appearance6.BackColor2 = System.Drawing.Color.Transparent
        Appearance6.BorderColor = System.Drawing.Color.Transparent
        Appearance6.BorderColor2 = System.Drawing.Color.Transparent
        Appearance6.BorderColor3DBase = System.Drawing.Color.Transparent
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Verdana"
        Appearance6.FontData.SizeInPoints = 10!
        Appearance6.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance6.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.tabGesamt.Appearance = Appearance6
        Me.tabGesamt.Controls.Add(Me.tabSeite01)
        Me.tabGesamt.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabGesamt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGesamt.ImageSize = New System.Drawing.Size(32, 32)
        Me.tabGesamt.Location = New System.Drawing.Point(0, 100)
        Me.tabGesamt.Name = "tabGesamt"
        Me.tabGesamt.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabGesamt.ShowTabListButton = Infragistics.Win.DefaultableBoolean.[False]
        Me.tabGesamt.ShowToolTips = false
        Me.tabGesamt.Size = New System.Drawing.Size(600, 360)
        Me.tabGesamt.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Flat
        Me.tabGesamt.TabCloseButtonVisibility = Infragistics.Win.UltraWinTabs.TabCloseButtonVisibility.Never
        Me.tabGesamt.TabIndex = 344
        Me.tabGesamt.TabPageMargins.Left = 0
        Appearance7.Image = My.Resources.Resources.butStep1
        UltraTab1.Appearance = Appearance7
        UltraTab1.Key = "Lizenzkey"
        UltraTab1.TabPage = Me.tabSeite01
        UltraTab1.Text = "Lizenzen Abo reaktivieren"
        Me.tabGesamt.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1})
        Me.tabGesamt.TabSize = New System.Drawing.Size(0, 50)
        Me.tabGesamt.TabsPerRow = 2
        Me.tabGesamt.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(598, 308)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 100)
        Me.Panel1.TabIndex = 349
        '
        'timStart
        '
        '
        'frmLizenzAssistentReAktivieren
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.Background_600_460
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(600, 460)
        Me.Controls.Add(Me.tabGesamt)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmLizenzAssistentReAktivieren"
        Me.Text = "RENBEDOR Reader - Lizenz Reaktivierung"
        Me.tabSeite01.ResumeLayout(false)
        Me.tabSeite01.PerformLayout
        CType(Me.dgLizenzen,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.tabGesamt,System.ComponentModel.ISupportInitialize).EndInit
        Me.tabGesamt.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
End Class
