<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NuovoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.SalvaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SalvaconnomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.StampaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnteprimadistampaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModificaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IncollaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.SelezionatuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripEsa = New System.Windows.Forms.ToolStripMenuItem
        Me.RipetitoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StrumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PersonalizzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpzioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SommarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CercaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.InformazionisuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.StatusConnection = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusPort = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusMaiusc = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusBaudrate = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusLenght = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NuovoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SalvaToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.StampaToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.CopiaToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.IncollaToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.SfondoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TimerMAIUS = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.RichTextBoxPrintCtrl1 = New ElettroTerminal.RichTextBoxPrintCtrl
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ConnettiToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DisconnettiToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ComModem = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.BaudModem = New System.Windows.Forms.ToolStripComboBox
        Me.TimerRIP = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRS232 = New System.Windows.Forms.Timer(Me.components)
        Me.BackRS232 = New System.ComponentModel.BackgroundWorker
        Me.DirectorySearcher1 = New System.DirectoryServices.DirectorySearcher
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ModificaToolStripMenuItem, Me.ToolStripMenuItem4, Me.StrumentiToolStripMenuItem, Me.ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoToolStripMenuItem, Me.toolStripSeparator, Me.SalvaToolStripMenuItem, Me.SalvaconnomeToolStripMenuItem, Me.toolStripSeparator1, Me.StampaToolStripMenuItem, Me.AnteprimadistampaToolStripMenuItem, Me.toolStripSeparator2, Me.EsciToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NuovoToolStripMenuItem
        '
        Me.NuovoToolStripMenuItem.Enabled = False
        Me.NuovoToolStripMenuItem.Image = CType(resources.GetObject("NuovoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NuovoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuovoToolStripMenuItem.Name = "NuovoToolStripMenuItem"
        Me.NuovoToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.NuovoToolStripMenuItem.Text = "&Nuovo"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(182, 6)
        '
        'SalvaToolStripMenuItem
        '
        Me.SalvaToolStripMenuItem.Enabled = False
        Me.SalvaToolStripMenuItem.Image = CType(resources.GetObject("SalvaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvaToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalvaToolStripMenuItem.Name = "SalvaToolStripMenuItem"
        Me.SalvaToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.SalvaToolStripMenuItem.Text = "&Salva"
        '
        'SalvaconnomeToolStripMenuItem
        '
        Me.SalvaconnomeToolStripMenuItem.Enabled = False
        Me.SalvaconnomeToolStripMenuItem.Name = "SalvaconnomeToolStripMenuItem"
        Me.SalvaconnomeToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.SalvaconnomeToolStripMenuItem.Text = "Salva &con nome"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(182, 6)
        '
        'StampaToolStripMenuItem
        '
        Me.StampaToolStripMenuItem.Enabled = False
        Me.StampaToolStripMenuItem.Image = CType(resources.GetObject("StampaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StampaToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StampaToolStripMenuItem.Name = "StampaToolStripMenuItem"
        Me.StampaToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.StampaToolStripMenuItem.Text = "&Stampa"
        '
        'AnteprimadistampaToolStripMenuItem
        '
        Me.AnteprimadistampaToolStripMenuItem.Image = CType(resources.GetObject("AnteprimadistampaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AnteprimadistampaToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AnteprimadistampaToolStripMenuItem.Name = "AnteprimadistampaToolStripMenuItem"
        Me.AnteprimadistampaToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.AnteprimadistampaToolStripMenuItem.Text = "&Anteprima di stampa"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(182, 6)
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        Me.EsciToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.EsciToolStripMenuItem.Text = "&Esci"
        '
        'ModificaToolStripMenuItem
        '
        Me.ModificaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopiaToolStripMenuItem, Me.IncollaToolStripMenuItem, Me.toolStripSeparator4, Me.SelezionatuttoToolStripMenuItem})
        Me.ModificaToolStripMenuItem.Name = "ModificaToolStripMenuItem"
        Me.ModificaToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ModificaToolStripMenuItem.Text = "&Modifica"
        '
        'CopiaToolStripMenuItem
        '
        Me.CopiaToolStripMenuItem.Enabled = False
        Me.CopiaToolStripMenuItem.Image = CType(resources.GetObject("CopiaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiaToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopiaToolStripMenuItem.Name = "CopiaToolStripMenuItem"
        Me.CopiaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopiaToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.CopiaToolStripMenuItem.Text = "&Copia"
        '
        'IncollaToolStripMenuItem
        '
        Me.IncollaToolStripMenuItem.Image = CType(resources.GetObject("IncollaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IncollaToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.IncollaToolStripMenuItem.Name = "IncollaToolStripMenuItem"
        Me.IncollaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.IncollaToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.IncollaToolStripMenuItem.Text = "&Incolla su host"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(188, 6)
        '
        'SelezionatuttoToolStripMenuItem
        '
        Me.SelezionatuttoToolStripMenuItem.Name = "SelezionatuttoToolStripMenuItem"
        Me.SelezionatuttoToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.SelezionatuttoToolStripMenuItem.Text = "Seleziona &tutto"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripEsa, Me.RipetitoreToolStripMenuItem})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(69, 20)
        Me.ToolStripMenuItem4.Text = "&Visualizza"
        '
        'ToolStripEsa
        '
        Me.ToolStripEsa.Name = "ToolStripEsa"
        Me.ToolStripEsa.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripEsa.Text = "Esadecimale"
        '
        'RipetitoreToolStripMenuItem
        '
        Me.RipetitoreToolStripMenuItem.Name = "RipetitoreToolStripMenuItem"
        Me.RipetitoreToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.RipetitoreToolStripMenuItem.Text = "Ripetitore"
        '
        'StrumentiToolStripMenuItem
        '
        Me.StrumentiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PersonalizzaToolStripMenuItem, Me.OpzioniToolStripMenuItem})
        Me.StrumentiToolStripMenuItem.Name = "StrumentiToolStripMenuItem"
        Me.StrumentiToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.StrumentiToolStripMenuItem.Text = "&Strumenti"
        '
        'PersonalizzaToolStripMenuItem
        '
        Me.PersonalizzaToolStripMenuItem.Name = "PersonalizzaToolStripMenuItem"
        Me.PersonalizzaToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.PersonalizzaToolStripMenuItem.Text = "&Scrivi direttamente su file"
        '
        'OpzioniToolStripMenuItem
        '
        Me.OpzioniToolStripMenuItem.Enabled = False
        Me.OpzioniToolStripMenuItem.Name = "OpzioniToolStripMenuItem"
        Me.OpzioniToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OpzioniToolStripMenuItem.Text = "&Opzioni"
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SommarioToolStripMenuItem, Me.IndiceToolStripMenuItem, Me.CercaToolStripMenuItem, Me.toolStripSeparator5, Me.InformazionisuToolStripMenuItem})
        Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem.Text = "&?"
        '
        'SommarioToolStripMenuItem
        '
        Me.SommarioToolStripMenuItem.Enabled = False
        Me.SommarioToolStripMenuItem.Name = "SommarioToolStripMenuItem"
        Me.SommarioToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SommarioToolStripMenuItem.Text = "&Sommario"
        '
        'IndiceToolStripMenuItem
        '
        Me.IndiceToolStripMenuItem.Enabled = False
        Me.IndiceToolStripMenuItem.Name = "IndiceToolStripMenuItem"
        Me.IndiceToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.IndiceToolStripMenuItem.Text = "&Indice"
        '
        'CercaToolStripMenuItem
        '
        Me.CercaToolStripMenuItem.Enabled = False
        Me.CercaToolStripMenuItem.Name = "CercaToolStripMenuItem"
        Me.CercaToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.CercaToolStripMenuItem.Text = "&Cerca"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(162, 6)
        '
        'InformazionisuToolStripMenuItem
        '
        Me.InformazionisuToolStripMenuItem.Name = "InformazionisuToolStripMenuItem"
        Me.InformazionisuToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.InformazionisuToolStripMenuItem.Text = "&Informazioni su..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusConnection, Me.StatusPort, Me.StatusMaiusc, Me.StatusBaudrate, Me.StatusLenght, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 24)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusConnection
        '
        Me.StatusConnection.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusConnection.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusConnection.Name = "StatusConnection"
        Me.StatusConnection.Size = New System.Drawing.Size(43, 19)
        Me.StatusConnection.Text = "Ready"
        '
        'StatusPort
        '
        Me.StatusPort.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusPort.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusPort.Name = "StatusPort"
        Me.StatusPort.Size = New System.Drawing.Size(37, 19)
        Me.StatusPort.Text = "Auto"
        '
        'StatusMaiusc
        '
        Me.StatusMaiusc.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusMaiusc.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusMaiusc.Name = "StatusMaiusc"
        Me.StatusMaiusc.Size = New System.Drawing.Size(49, 19)
        Me.StatusMaiusc.Text = "Maiusc"
        '
        'StatusBaudrate
        '
        Me.StatusBaudrate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusBaudrate.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusBaudrate.Name = "StatusBaudrate"
        Me.StatusBaudrate.Size = New System.Drawing.Size(37, 19)
        Me.StatusBaudrate.Text = "Auto"
        '
        'StatusLenght
        '
        Me.StatusLenght.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.StatusLenght.Name = "StatusLenght"
        Me.StatusLenght.Size = New System.Drawing.Size(4, 19)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(26, 19)
        Me.ToolStripStatusLabel1.Text = "text"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoToolStripButton, Me.SalvaToolStripButton, Me.StampaToolStripButton, Me.toolStripSeparator6, Me.CopiaToolStripButton, Me.IncollaToolStripButton, Me.toolStripSeparator7, Me.ToolStripButton3, Me.SfondoToolStripButton, Me.ToolStripSeparator8, Me.ToolStripButton, Me.ToolStripSeparator10})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(220, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NuovoToolStripButton
        '
        Me.NuovoToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NuovoToolStripButton.Enabled = False
        Me.NuovoToolStripButton.Image = CType(resources.GetObject("NuovoToolStripButton.Image"), System.Drawing.Image)
        Me.NuovoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuovoToolStripButton.Name = "NuovoToolStripButton"
        Me.NuovoToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NuovoToolStripButton.Text = "&Nuovo"
        Me.NuovoToolStripButton.ToolTipText = "Pulisce il documento corrente"
        '
        'SalvaToolStripButton
        '
        Me.SalvaToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SalvaToolStripButton.Enabled = False
        Me.SalvaToolStripButton.Image = CType(resources.GetObject("SalvaToolStripButton.Image"), System.Drawing.Image)
        Me.SalvaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalvaToolStripButton.Name = "SalvaToolStripButton"
        Me.SalvaToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SalvaToolStripButton.Text = "&Salva"
        '
        'StampaToolStripButton
        '
        Me.StampaToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StampaToolStripButton.Enabled = False
        Me.StampaToolStripButton.Image = CType(resources.GetObject("StampaToolStripButton.Image"), System.Drawing.Image)
        Me.StampaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StampaToolStripButton.Name = "StampaToolStripButton"
        Me.StampaToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.StampaToolStripButton.Text = "&Stampa"
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'CopiaToolStripButton
        '
        Me.CopiaToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopiaToolStripButton.Enabled = False
        Me.CopiaToolStripButton.Image = CType(resources.GetObject("CopiaToolStripButton.Image"), System.Drawing.Image)
        Me.CopiaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopiaToolStripButton.Name = "CopiaToolStripButton"
        Me.CopiaToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CopiaToolStripButton.Text = "&Copia"
        '
        'IncollaToolStripButton
        '
        Me.IncollaToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.IncollaToolStripButton.Image = CType(resources.GetObject("IncollaToolStripButton.Image"), System.Drawing.Image)
        Me.IncollaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.IncollaToolStripButton.Name = "IncollaToolStripButton"
        Me.IncollaToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.IncollaToolStripButton.Text = "&Incolla"
        Me.IncollaToolStripButton.ToolTipText = "Incolla su host"
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        Me.toolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "CarattereToolStripbutton"
        '
        'SfondoToolStripButton
        '
        Me.SfondoToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SfondoToolStripButton.Image = CType(resources.GetObject("SfondoToolStripButton.Image"), System.Drawing.Image)
        Me.SfondoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SfondoToolStripButton.Name = "SfondoToolStripButton"
        Me.SfondoToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SfondoToolStripButton.Text = "ToolStripButton3"
        Me.SfondoToolStripButton.ToolTipText = "Sfondo"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton
        '
        Me.ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton.Image = CType(resources.GetObject("ToolStripButton.Image"), System.Drawing.Image)
        Me.ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton.Name = "ToolStripButton"
        Me.ToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton.Text = "&?"
        Me.ToolStripButton.ToolTipText = "Aiuto"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator3, Me.ToolStripMenuItem3})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 76)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem1.Text = "&Copia"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem2.Text = "&Incolla"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(149, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem3.Text = "Seleziona &tutto"
        '
        'FontDialog1
        '
        Me.FontDialog1.FixedPitchOnly = True
        Me.FontDialog1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontDialog1.ScriptsOnly = True
        Me.FontDialog1.ShowColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "rtf"
        Me.SaveFileDialog1.Filter = "Rich Text Format (RTF)|*.rtf|Documento di testo|*.txt"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.ToolStrip3)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.SplitContainer1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(784, 466)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(784, 516)
        Me.ToolStripContainer1.TabIndex = 4
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.ToolStripTextBox1, Me.ToolStripLabel4, Me.ToolStripTextBox2, Me.ToolStripLabel5, Me.ToolStripButton1})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(332, 25)
        Me.ToolStrip3.TabIndex = 0
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(37, 22)
        Me.ToolStripLabel3.Text = "Ripeti"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(31, 22)
        Me.ToolStripLabel4.Text = "ogni"
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(60, 25)
        Me.ToolStripTextBox2.Text = "0"
        Me.ToolStripTextBox2.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(48, 22)
        Me.ToolStripLabel5.Text = "secondi"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(35, 22)
        Me.ToolStripButton1.Text = "Start"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.RichTextBoxPrintCtrl1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.RichTextBox1)
        Me.SplitContainer1.Size = New System.Drawing.Size(784, 466)
        Me.SplitContainer1.SplitterDistance = 365
        Me.SplitContainer1.TabIndex = 4
        '
        'RichTextBoxPrintCtrl1
        '
        Me.RichTextBoxPrintCtrl1.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBoxPrintCtrl1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxPrintCtrl1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RichTextBoxPrintCtrl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBoxPrintCtrl1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBoxPrintCtrl1.Name = "RichTextBoxPrintCtrl1"
        Me.RichTextBoxPrintCtrl1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RichTextBoxPrintCtrl1.Size = New System.Drawing.Size(361, 462)
        Me.RichTextBoxPrintCtrl1.TabIndex = 0
        Me.RichTextBoxPrintCtrl1.Text = ""
        Me.RichTextBoxPrintCtrl1.WordWrap = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RichTextBox1.Size = New System.Drawing.Size(411, 462)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.WordWrap = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnettiToolStripButton, Me.DisconnettiToolStripButton, Me.ToolStripSeparator9, Me.ToolStripLabel1, Me.ComModem, Me.ToolStripSeparator13, Me.ToolStripLabel2, Me.BaudModem})
        Me.ToolStrip2.Location = New System.Drawing.Point(221, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(347, 25)
        Me.ToolStrip2.TabIndex = 3
        '
        'ConnettiToolStripButton
        '
        Me.ConnettiToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ConnettiToolStripButton.Image = My.Resources.Resources._002
        Me.ConnettiToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConnettiToolStripButton.Name = "ConnettiToolStripButton"
        Me.ConnettiToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ConnettiToolStripButton.Text = "Connetti"
        '
        'DisconnettiToolStripButton
        '
        Me.DisconnettiToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DisconnettiToolStripButton.Enabled = False
        Me.DisconnettiToolStripButton.Image = My.Resources.Resources._005
        Me.DisconnettiToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DisconnettiToolStripButton.Name = "DisconnettiToolStripButton"
        Me.DisconnettiToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.DisconnettiToolStripButton.Text = "Disconnetti"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 22)
        Me.ToolStripLabel1.Text = "COM"
        '
        'ComModem
        '
        Me.ComModem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComModem.Name = "ComModem"
        Me.ComModem.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(38, 22)
        Me.ToolStripLabel2.Text = "BAUD"
        '
        'BaudModem
        '
        Me.BaudModem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BaudModem.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.BaudModem.Name = "BaudModem"
        Me.BaudModem.Size = New System.Drawing.Size(100, 25)
        '
        'BackRS232
        '
        Me.BackRS232.WorkerReportsProgress = True
        Me.BackRS232.WorkerSupportsCancellation = True
        '
        'DirectorySearcher1
        '
        Me.DirectorySearcher1.ClientTimeout = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerPageTimeLimit = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerTimeLimit = System.TimeSpan.Parse("-00:00:01")
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 564)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ElettroTerminal"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalvaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaconnomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StampaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnteprimadistampaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EsciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncollaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelezionatuttoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StrumentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PersonalizzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpzioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SommarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CercaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InformazionisuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusConnection As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NuovoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SalvaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StampaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopiaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents IncollaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents CarattereToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SfondoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TimerMAIUS As System.Windows.Forms.Timer
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents StatusBaudrate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusPort As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusMaiusc As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLenght As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ComModem As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BaudModem As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ConnettiToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DisconnettiToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripEsa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RipetitoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBox2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TimerRIP As System.Windows.Forms.Timer
    Friend WithEvents TimerRS232 As System.Windows.Forms.Timer
    Friend WithEvents BackRS232 As System.ComponentModel.BackgroundWorker
    Friend WithEvents DirectorySearcher1 As System.DirectoryServices.DirectorySearcher
    Friend WithEvents RichTextBoxPrintCtrl1 As ElettroTerminal.RichTextBoxPrintCtrl
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox

End Class
