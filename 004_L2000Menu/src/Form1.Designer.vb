<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.bOrc = New Infragistics.Win.Misc.UltraButton
        Me.bCRec = New Infragistics.Win.Misc.UltraButton
        Me.bFact = New Infragistics.Win.Misc.UltraButton
        Me.bForn = New Infragistics.Win.Misc.UltraButton
        Me.bCliEnc = New Infragistics.Win.Misc.UltraButton
        Me.bUtil1 = New Infragistics.Win.Misc.UltraButton
        Me.bUtil2 = New Infragistics.Win.Misc.UltraButton
        Me.bMapas1 = New Infragistics.Win.Misc.UltraButton
        Me.bMapas2 = New Infragistics.Win.Misc.UltraButton
        Me.bObras = New Infragistics.Win.Misc.UltraButton
        Me.bSaft = New Infragistics.Win.Misc.UltraButton
        Me.bFab = New Infragistics.Win.Misc.UltraButton
        Me.bArm = New Infragistics.Win.Misc.UltraButton
        Me.bForEnc = New Infragistics.Win.Misc.UltraButton
        Me.bConfig = New Infragistics.Win.Misc.UltraButton
        Me.bCPag = New Infragistics.Win.Misc.UltraButton
        Me.bIndex = New Infragistics.Win.Misc.UltraButton
        Me.bManutDB = New Infragistics.Win.Misc.UltraButton
        Me.bGuias = New Infragistics.Win.Misc.UltraButton
        Me.bExit = New Infragistics.Win.Misc.UltraButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.OpçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActualizaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlteraçõesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SaídaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 50
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolTip1.InitialDelay = 5
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 10
        '
        'bOrc
        '
        Me.bOrc.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Appearance1.ForeColor = System.Drawing.Color.Blue
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance1.TextVAlignAsString = "Bottom"
        Me.bOrc.Appearance = Appearance1
        Me.bOrc.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bOrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bOrc.ImageSize = New System.Drawing.Size(72, 72)
        Me.bOrc.Location = New System.Drawing.Point(428, 179)
        Me.bOrc.Name = "bOrc"
        Me.bOrc.Size = New System.Drawing.Size(91, 93)
        Me.bOrc.TabIndex = 28
        Me.bOrc.Text = "Orçamentos"
        Me.ToolTip1.SetToolTip(Me.bOrc, "O - Orçamentos")
        Me.bOrc.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bCRec
        '
        Me.bCRec.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Appearance2.ForeColor = System.Drawing.Color.Blue
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance2.TextVAlignAsString = "Bottom"
        Me.bCRec.Appearance = Appearance2
        Me.bCRec.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bCRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCRec.ImageSize = New System.Drawing.Size(72, 72)
        Me.bCRec.Location = New System.Drawing.Point(618, 82)
        Me.bCRec.Name = "bCRec"
        Me.bCRec.Size = New System.Drawing.Size(91, 93)
        Me.bCRec.TabIndex = 26
        Me.bCRec.Text = "C/Receber"
        Me.ToolTip1.SetToolTip(Me.bCRec, "R - Contas a Receber")
        Me.bCRec.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bFact
        '
        Me.bFact.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Appearance3.ForeColor = System.Drawing.Color.Blue
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        Appearance3.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance3.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance3.TextVAlignAsString = "Bottom"
        Me.bFact.Appearance = Appearance3
        Me.bFact.AutoRepeat = True
        Me.bFact.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bFact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bFact.ImageSize = New System.Drawing.Size(72, 72)
        Me.bFact.ImageTransparentColor = System.Drawing.Color.Empty
        Me.bFact.Location = New System.Drawing.Point(428, 82)
        Me.bFact.Name = "bFact"
        Me.bFact.Size = New System.Drawing.Size(91, 93)
        Me.bFact.TabIndex = 25
        Me.bFact.Text = "Facturação"
        Me.ToolTip1.SetToolTip(Me.bFact, "C - Facturação de Clientes")
        Me.bFact.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bForn
        '
        Me.bForn.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Appearance4.ForeColor = System.Drawing.Color.Blue
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        Appearance4.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance4.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance4.TextVAlignAsString = "Bottom"
        Me.bForn.Appearance = Appearance4
        Me.bForn.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bForn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bForn.ImageSize = New System.Drawing.Size(72, 72)
        Me.bForn.Location = New System.Drawing.Point(524, 82)
        Me.bForn.Name = "bForn"
        Me.bForn.Size = New System.Drawing.Size(91, 93)
        Me.bForn.TabIndex = 29
        Me.bForn.Text = "Fornecedores"
        Me.ToolTip1.SetToolTip(Me.bForn, "F - Facturas de Fornecedores / Stocks")
        Me.bForn.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bCliEnc
        '
        Me.bCliEnc.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Appearance5.ForeColor = System.Drawing.Color.Blue
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance5.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance5.TextVAlignAsString = "Bottom"
        Me.bCliEnc.Appearance = Appearance5
        Me.bCliEnc.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bCliEnc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCliEnc.ImageSize = New System.Drawing.Size(72, 72)
        Me.bCliEnc.Location = New System.Drawing.Point(524, 179)
        Me.bCliEnc.Name = "bCliEnc"
        Me.bCliEnc.Size = New System.Drawing.Size(91, 93)
        Me.bCliEnc.TabIndex = 30
        Me.bCliEnc.Text = "Enc Clientes"
        Me.ToolTip1.SetToolTip(Me.bCliEnc, "N - Encomendas de Clientes")
        Me.bCliEnc.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bUtil1
        '
        Me.bUtil1.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Appearance6.ForeColor = System.Drawing.Color.Yellow
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        Appearance6.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance6.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance6.TextVAlignAsString = "Bottom"
        Me.bUtil1.Appearance = Appearance6
        Me.bUtil1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bUtil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bUtil1.ImageSize = New System.Drawing.Size(72, 72)
        Me.bUtil1.Location = New System.Drawing.Point(428, 375)
        Me.bUtil1.Name = "bUtil1"
        Me.bUtil1.Size = New System.Drawing.Size(91, 93)
        Me.bUtil1.TabIndex = 31
        Me.bUtil1.Text = "Utilitários 1"
        Me.ToolTip1.SetToolTip(Me.bUtil1, "U - Utilitários Diversos 1  (Recalculo de Valores, Crédito e Caução, EDI, etc.)")
        Me.bUtil1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bUtil2
        '
        Me.bUtil2.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Appearance7.ForeColor = System.Drawing.Color.Yellow
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        Appearance7.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance7.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance7.TextVAlignAsString = "Bottom"
        Me.bUtil2.Appearance = Appearance7
        Me.bUtil2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bUtil2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bUtil2.ImageSize = New System.Drawing.Size(72, 72)
        Me.bUtil2.Location = New System.Drawing.Point(524, 375)
        Me.bUtil2.Name = "bUtil2"
        Me.bUtil2.Size = New System.Drawing.Size(91, 93)
        Me.bUtil2.TabIndex = 32
        Me.bUtil2.Text = "Utilitários 2"
        Me.ToolTip1.SetToolTip(Me.bUtil2, "V - Utilitários Diversos 2 (Inventários, Manutº Preços, Facturação Automática, Fe" & _
                "cho do Período, etc)")
        Me.bUtil2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bMapas1
        '
        Me.bMapas1.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Appearance8.ForeColor = System.Drawing.Color.Yellow
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        Appearance8.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance8.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance8.TextVAlignAsString = "Bottom"
        Me.bMapas1.Appearance = Appearance8
        Me.bMapas1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bMapas1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bMapas1.ImageSize = New System.Drawing.Size(72, 72)
        Me.bMapas1.Location = New System.Drawing.Point(618, 280)
        Me.bMapas1.Name = "bMapas1"
        Me.bMapas1.Size = New System.Drawing.Size(91, 93)
        Me.bMapas1.TabIndex = 33
        Me.bMapas1.Text = "Mapas 1"
        Me.ToolTip1.SetToolTip(Me.bMapas1, "I - Impressão de Mapas 1")
        Me.bMapas1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bMapas2
        '
        Me.bMapas2.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Appearance9.ForeColor = System.Drawing.Color.Yellow
        Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        Appearance9.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance9.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance9.TextVAlignAsString = "Bottom"
        Me.bMapas2.Appearance = Appearance9
        Me.bMapas2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bMapas2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bMapas2.ImageSize = New System.Drawing.Size(72, 72)
        Me.bMapas2.Location = New System.Drawing.Point(711, 280)
        Me.bMapas2.Name = "bMapas2"
        Me.bMapas2.Size = New System.Drawing.Size(91, 93)
        Me.bMapas2.TabIndex = 34
        Me.bMapas2.Text = "Mapas 2"
        Me.ToolTip1.SetToolTip(Me.bMapas2, "M - Impressão de Mapas 2")
        Me.bMapas2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bObras
        '
        Me.bObras.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Appearance10.ForeColor = System.Drawing.Color.Blue
        Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
        Appearance10.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance10.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance10.TextVAlignAsString = "Bottom"
        Me.bObras.Appearance = Appearance10
        Me.bObras.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bObras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bObras.ImageSize = New System.Drawing.Size(72, 72)
        Me.bObras.Location = New System.Drawing.Point(428, 280)
        Me.bObras.Name = "bObras"
        Me.bObras.Size = New System.Drawing.Size(91, 93)
        Me.bObras.TabIndex = 35
        Me.bObras.Text = "Obras"
        Me.ToolTip1.SetToolTip(Me.bObras, "T - Gestão de Obras e Orçamentos de Obras")
        Me.bObras.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bSaft
        '
        Me.bSaft.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Appearance11.ForeColor = System.Drawing.Color.Yellow
        Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        Appearance11.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance11.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance11.TextVAlignAsString = "Bottom"
        Me.bSaft.Appearance = Appearance11
        Me.bSaft.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bSaft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSaft.ImageSize = New System.Drawing.Size(72, 72)
        Me.bSaft.Location = New System.Drawing.Point(524, 476)
        Me.bSaft.Name = "bSaft"
        Me.bSaft.Size = New System.Drawing.Size(91, 93)
        Me.bSaft.TabIndex = 36
        Me.bSaft.Text = "SAF-T/PT"
        Me.ToolTip1.SetToolTip(Me.bSaft, "H - SAFT-PT")
        Me.bSaft.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bFab
        '
        Me.bFab.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance12.BackColor = System.Drawing.Color.Transparent
        Appearance12.ForeColor = System.Drawing.Color.Yellow
        Appearance12.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        Appearance12.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance12.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance12.TextVAlignAsString = "Bottom"
        Me.bFab.Appearance = Appearance12
        Me.bFab.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bFab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bFab.ImageSize = New System.Drawing.Size(72, 72)
        Me.bFab.Location = New System.Drawing.Point(524, 280)
        Me.bFab.Name = "bFab"
        Me.bFab.Size = New System.Drawing.Size(91, 93)
        Me.bFab.TabIndex = 37
        Me.bFab.Text = "Fabríco"
        Me.ToolTip1.SetToolTip(Me.bFab, "G - Gestão de Ordens de Fabrico e Materiais Compostos")
        Me.bFab.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bArm
        '
        Me.bArm.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Appearance13.ForeColor = System.Drawing.Color.Yellow
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        Appearance13.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance13.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance13.TextVAlignAsString = "Bottom"
        Me.bArm.Appearance = Appearance13
        Me.bArm.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bArm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bArm.ImageSize = New System.Drawing.Size(72, 72)
        Me.bArm.Location = New System.Drawing.Point(711, 179)
        Me.bArm.Name = "bArm"
        Me.bArm.Size = New System.Drawing.Size(91, 93)
        Me.bArm.TabIndex = 38
        Me.bArm.Text = "Armazéns"
        Me.ToolTip1.SetToolTip(Me.bArm, "A - Gestão de Armazéns e Embalagens")
        Me.bArm.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bForEnc
        '
        Me.bForEnc.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Appearance14.ForeColor = System.Drawing.Color.Blue
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        Appearance14.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance14.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance14.TextVAlignAsString = "Bottom"
        Me.bForEnc.Appearance = Appearance14
        Me.bForEnc.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bForEnc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bForEnc.ImageSize = New System.Drawing.Size(72, 72)
        Me.bForEnc.Location = New System.Drawing.Point(618, 179)
        Me.bForEnc.Name = "bForEnc"
        Me.bForEnc.Size = New System.Drawing.Size(91, 93)
        Me.bForEnc.TabIndex = 40
        Me.bForEnc.Text = "Enc Forn"
        Me.ToolTip1.SetToolTip(Me.bForEnc, "E - Encomendas a Fornecedores")
        Me.bForEnc.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bConfig
        '
        Me.bConfig.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Appearance15.ForeColor = System.Drawing.Color.Yellow
        Appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        Appearance15.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance15.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance15.TextVAlignAsString = "Bottom"
        Me.bConfig.Appearance = Appearance15
        Me.bConfig.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bConfig.ImageSize = New System.Drawing.Size(72, 72)
        Me.bConfig.Location = New System.Drawing.Point(618, 375)
        Me.bConfig.Name = "bConfig"
        Me.bConfig.Size = New System.Drawing.Size(91, 93)
        Me.bConfig.TabIndex = 41
        Me.bConfig.Text = "Configuração"
        Me.ToolTip1.SetToolTip(Me.bConfig, "S - Manutenção e Configuração do Sistema (Operadores, Terminais, Actividades, Blo" & _
                "queamento do Mês, etc.)")
        Me.bConfig.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bCPag
        '
        Me.bCPag.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance16.BackColor = System.Drawing.Color.Transparent
        Appearance16.ForeColor = System.Drawing.Color.Blue
        Appearance16.Image = CType(resources.GetObject("Appearance16.Image"), Object)
        Appearance16.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance16.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance16.TextVAlignAsString = "Bottom"
        Me.bCPag.Appearance = Appearance16
        Me.bCPag.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bCPag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCPag.ImageSize = New System.Drawing.Size(72, 72)
        Me.bCPag.Location = New System.Drawing.Point(711, 82)
        Me.bCPag.Name = "bCPag"
        Me.bCPag.Size = New System.Drawing.Size(91, 93)
        Me.bCPag.TabIndex = 42
        Me.bCPag.Text = "C/Pagar"
        Me.ToolTip1.SetToolTip(Me.bCPag, "P - Contas a Pagar")
        Me.bCPag.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bIndex
        '
        Me.bIndex.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance17.BackColor = System.Drawing.Color.Transparent
        Appearance17.ForeColor = System.Drawing.Color.Yellow
        Appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        Appearance17.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance17.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance17.TextVAlignAsString = "Bottom"
        Me.bIndex.Appearance = Appearance17
        Me.bIndex.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bIndex.ImageSize = New System.Drawing.Size(72, 72)
        Me.bIndex.Location = New System.Drawing.Point(428, 476)
        Me.bIndex.Name = "bIndex"
        Me.bIndex.Size = New System.Drawing.Size(91, 93)
        Me.bIndex.TabIndex = 43
        Me.bIndex.Text = "Indexação"
        Me.ToolTip1.SetToolTip(Me.bIndex, "X - Indexação de Ficheiros e Manutenção da Estrutura da Base de Dados")
        Me.bIndex.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bManutDB
        '
        Me.bManutDB.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance18.BackColor = System.Drawing.Color.Transparent
        Appearance18.ForeColor = System.Drawing.Color.Yellow
        Appearance18.Image = CType(resources.GetObject("Appearance18.Image"), Object)
        Appearance18.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance18.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance18.TextVAlignAsString = "Bottom"
        Me.bManutDB.Appearance = Appearance18
        Me.bManutDB.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bManutDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bManutDB.ImageSize = New System.Drawing.Size(72, 72)
        Me.bManutDB.Location = New System.Drawing.Point(711, 375)
        Me.bManutDB.Name = "bManutDB"
        Me.bManutDB.Size = New System.Drawing.Size(91, 93)
        Me.bManutDB.TabIndex = 44
        Me.bManutDB.Text = "Ficheiros"
        Me.ToolTip1.SetToolTip(Me.bManutDB, "B - Manutenção de Ficheiros Base e Tabelas (Produtos, Clientes, Tabelas Diversas," & _
                " etc.)")
        Me.bManutDB.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bGuias
        '
        Me.bGuias.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance19.BackColor = System.Drawing.Color.Transparent
        Appearance19.ForeColor = System.Drawing.Color.Yellow
        Appearance19.Image = CType(resources.GetObject("Appearance19.Image"), Object)
        Appearance19.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance19.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance19.TextVAlignAsString = "Bottom"
        Me.bGuias.Appearance = Appearance19
        Me.bGuias.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bGuias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bGuias.ImageSize = New System.Drawing.Size(72, 72)
        Me.bGuias.Location = New System.Drawing.Point(618, 476)
        Me.bGuias.Name = "bGuias"
        Me.bGuias.Size = New System.Drawing.Size(91, 93)
        Me.bGuias.TabIndex = 45
        Me.bGuias.Text = "Guias AT"
        Me.ToolTip1.SetToolTip(Me.bGuias, "Submeter pedidos para Documentos de Transporte")
        Me.bGuias.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bExit
        '
        Me.bExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance20.BackColor = System.Drawing.Color.Transparent
        Appearance20.ForeColor = System.Drawing.Color.Yellow
        Appearance20.Image = CType(resources.GetObject("Appearance20.Image"), Object)
        Appearance20.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance20.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance20.TextVAlignAsString = "Bottom"
        Me.bExit.Appearance = Appearance20
        Me.bExit.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bExit.ImageSize = New System.Drawing.Size(72, 72)
        Me.bExit.Location = New System.Drawing.Point(713, 476)
        Me.bExit.Name = "bExit"
        Me.bExit.Size = New System.Drawing.Size(91, 93)
        Me.bExit.TabIndex = 46
        Me.bExit.Text = "Saída"
        Me.ToolTip1.SetToolTip(Me.bExit, "Saída deste programa")
        Me.bExit.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(261, 78)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Lasernet"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(43, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 29)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Versão 7.3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 616)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 14)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Copyright RalneDor, 2013 "
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpçõesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(864, 24)
        Me.MenuStrip1.TabIndex = 16
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OpçõesToolStripMenuItem
        '
        Me.OpçõesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualToolStripMenuItem, Me.ActualizaçõesToolStripMenuItem, Me.AlteraçõesToolStripMenuItem1, Me.ToolStripSeparator1, Me.SaídaToolStripMenuItem})
        Me.OpçõesToolStripMenuItem.Name = "OpçõesToolStripMenuItem"
        Me.OpçõesToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.OpçõesToolStripMenuItem.Text = "Opções"
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.Image = CType(resources.GetObject("ManualToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ManualToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        Me.ManualToolStripMenuItem.Size = New System.Drawing.Size(145, 38)
        Me.ManualToolStripMenuItem.Text = "Manual"
        '
        'ActualizaçõesToolStripMenuItem
        '
        Me.ActualizaçõesToolStripMenuItem.Image = CType(resources.GetObject("ActualizaçõesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ActualizaçõesToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ActualizaçõesToolStripMenuItem.Name = "ActualizaçõesToolStripMenuItem"
        Me.ActualizaçõesToolStripMenuItem.Size = New System.Drawing.Size(145, 38)
        Me.ActualizaçõesToolStripMenuItem.Text = "Web Site"
        '
        'AlteraçõesToolStripMenuItem1
        '
        Me.AlteraçõesToolStripMenuItem1.Image = CType(resources.GetObject("AlteraçõesToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.AlteraçõesToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AlteraçõesToolStripMenuItem1.Name = "AlteraçõesToolStripMenuItem1"
        Me.AlteraçõesToolStripMenuItem1.Size = New System.Drawing.Size(145, 38)
        Me.AlteraçõesToolStripMenuItem1.Text = "Alterações"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(142, 6)
        '
        'SaídaToolStripMenuItem
        '
        Me.SaídaToolStripMenuItem.Image = CType(resources.GetObject("SaídaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaídaToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaídaToolStripMenuItem.Name = "SaídaToolStripMenuItem"
        Me.SaídaToolStripMenuItem.Size = New System.Drawing.Size(145, 38)
        Me.SaídaToolStripMenuItem.Text = "Saída"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripLabel2, Me.ToolStripLabel3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 647)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(864, 25)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(87, 22)
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(87, 22)
        Me.ToolStripLabel2.Text = "ToolStripLabel2"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(87, 22)
        Me.ToolStripLabel3.Text = "ToolStripLabel3"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(864, 672)
        Me.Controls.Add(Me.bExit)
        Me.Controls.Add(Me.bGuias)
        Me.Controls.Add(Me.bFact)
        Me.Controls.Add(Me.bManutDB)
        Me.Controls.Add(Me.bIndex)
        Me.Controls.Add(Me.bCPag)
        Me.Controls.Add(Me.bConfig)
        Me.Controls.Add(Me.bForEnc)
        Me.Controls.Add(Me.bArm)
        Me.Controls.Add(Me.bFab)
        Me.Controls.Add(Me.bSaft)
        Me.Controls.Add(Me.bObras)
        Me.Controls.Add(Me.bMapas2)
        Me.Controls.Add(Me.bMapas1)
        Me.Controls.Add(Me.bUtil2)
        Me.Controls.Add(Me.bUtil1)
        Me.Controls.Add(Me.bCliEnc)
        Me.Controls.Add(Me.bForn)
        Me.Controls.Add(Me.bOrc)
        Me.Controls.Add(Me.bCRec)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Laseernet - Menu Principal"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents OpçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizaçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaídaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents bOrc As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bCRec As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bFact As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bForn As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bCliEnc As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bUtil1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bUtil2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bMapas1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bMapas2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bObras As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bSaft As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bFab As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bArm As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bForEnc As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bConfig As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bCPag As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bIndex As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bManutDB As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bGuias As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents AlteraçõesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
