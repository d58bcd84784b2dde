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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim ButtonStyle1 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim GroupBoxStyle1 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle1 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle5 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle6 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle7 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle8 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle9 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle10 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle11 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim GroupBoxStyle2 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle2 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle12 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle13 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle14 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim GroupBoxStyle3 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle3 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle15 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle16 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle17 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle18 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ContainerImage1 As PureComponents.NicePanel.ContainerImage = New PureComponents.NicePanel.ContainerImage()
        Dim HeaderImage1 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage()
        Dim HeaderImage2 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage()
        Dim PanelStyle1 As PureComponents.NicePanel.PanelStyle = New PureComponents.NicePanel.PanelStyle()
        Dim ContainerStyle1 As PureComponents.NicePanel.ContainerStyle = New PureComponents.NicePanel.ContainerStyle()
        Dim PanelHeaderStyle1 As PureComponents.NicePanel.PanelHeaderStyle = New PureComponents.NicePanel.PanelHeaderStyle()
        Dim PanelHeaderStyle2 As PureComponents.NicePanel.PanelHeaderStyle = New PureComponents.NicePanel.PanelHeaderStyle()
        Dim ButtonStyle19 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim GroupBoxStyle4 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle4 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle20 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.InformaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlteraçõesRecentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtensoesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReadMeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaídaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Versão73ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaldaTixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnPCF01 = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF02 = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF07 = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF05 = New PureComponents.EntrySet.Controls.Button()
        Me.GroupBox1 = New PureComponents.EntrySet.Controls.GroupBox()
        Me.btnPCF0L = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF0K = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF0F = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF0Q = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF0M = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF0O = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF0I = New PureComponents.EntrySet.Controls.Button()
        Me.GroupBox2 = New PureComponents.EntrySet.Controls.GroupBox()
        Me.btnPCF04 = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF0R = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF0N = New PureComponents.EntrySet.Controls.Button()
        Me.GroupBox3 = New PureComponents.EntrySet.Controls.GroupBox()
        Me.btnSAFT = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF06 = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF0X = New PureComponents.EntrySet.Controls.Button()
        Me.btnPCF0B = New PureComponents.EntrySet.Controls.Button()
        Me.Label1 = New PureComponents.EntrySet.Controls.Label()
        Me.NicePanel02 = New PureComponents.NicePanel.NicePanel()
        Me.btnPass = New PureComponents.EntrySet.Controls.Button()
        Me.sPassword = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New PureComponents.EntrySet.Controls.GroupBox()
        Me.btnExit = New PureComponents.EntrySet.Controls.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF05, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.btnPCF0L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF0K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF0F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF0Q, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF0M, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF0O, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF0I, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.btnPCF04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF0R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF0N, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.btnSAFT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF0X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCF0B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NicePanel02.SuspendLayout()
        CType(Me.btnPass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InformaçãoToolStripMenuItem, Me.ActualizaçõesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(566, 29)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'InformaçãoToolStripMenuItem
        '
        Me.InformaçãoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualToolStripMenuItem, Me.AlteraçõesRecentesToolStripMenuItem, Me.ExtensoesToolStripMenuItem, Me.ToolStripSeparator2, Me.ReadMeToolStripMenuItem, Me.ToolStripSeparator1, Me.SaídaToolStripMenuItem1})
        Me.InformaçãoToolStripMenuItem.Name = "InformaçãoToolStripMenuItem"
        Me.InformaçãoToolStripMenuItem.Size = New System.Drawing.Size(101, 25)
        Me.InformaçãoToolStripMenuItem.Text = "Informação"
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        Me.ManualToolStripMenuItem.Size = New System.Drawing.Size(218, 26)
        Me.ManualToolStripMenuItem.Text = "Manual"
        '
        'AlteraçõesRecentesToolStripMenuItem
        '
        Me.AlteraçõesRecentesToolStripMenuItem.Name = "AlteraçõesRecentesToolStripMenuItem"
        Me.AlteraçõesRecentesToolStripMenuItem.Size = New System.Drawing.Size(218, 26)
        Me.AlteraçõesRecentesToolStripMenuItem.Text = "Alterações Recentes"
        '
        'ExtensoesToolStripMenuItem
        '
        Me.ExtensoesToolStripMenuItem.Name = "ExtensoesToolStripMenuItem"
        Me.ExtensoesToolStripMenuItem.Size = New System.Drawing.Size(218, 26)
        Me.ExtensoesToolStripMenuItem.Text = "Extensões"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(215, 6)
        '
        'ReadMeToolStripMenuItem
        '
        Me.ReadMeToolStripMenuItem.Name = "ReadMeToolStripMenuItem"
        Me.ReadMeToolStripMenuItem.Size = New System.Drawing.Size(218, 26)
        Me.ReadMeToolStripMenuItem.Text = "Manutenção"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(215, 6)
        '
        'SaídaToolStripMenuItem1
        '
        Me.SaídaToolStripMenuItem1.Name = "SaídaToolStripMenuItem1"
        Me.SaídaToolStripMenuItem1.Size = New System.Drawing.Size(218, 26)
        Me.SaídaToolStripMenuItem1.Text = "Saída"
        '
        'ActualizaçõesToolStripMenuItem
        '
        Me.ActualizaçõesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Versão73ToolStripMenuItem, Me.CaldaTixToolStripMenuItem})
        Me.ActualizaçõesToolStripMenuItem.Name = "ActualizaçõesToolStripMenuItem"
        Me.ActualizaçõesToolStripMenuItem.Size = New System.Drawing.Size(115, 25)
        Me.ActualizaçõesToolStripMenuItem.Text = "Actualizações"
        '
        'Versão73ToolStripMenuItem
        '
        Me.Versão73ToolStripMenuItem.Name = "Versão73ToolStripMenuItem"
        Me.Versão73ToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.Versão73ToolStripMenuItem.Text = "Versão 7.3"
        '
        'CaldaTixToolStripMenuItem
        '
        Me.CaldaTixToolStripMenuItem.Name = "CaldaTixToolStripMenuItem"
        Me.CaldaTixToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.CaldaTixToolStripMenuItem.Text = "CaldaTix"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripLabel2, Me.ToolStripLabel3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 577)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(566, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(69, 22)
        Me.ToolStripLabel1.Text = "Dranovik 7.3"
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
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(293, 86)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(389, 433)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(239, 41)
        Me.Button7.TabIndex = 41
        Me.Button7.Text = "Saída deste Menu"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'btnPCF01
        '
        Me.btnPCF01.Description = Nothing
        Me.btnPCF01.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF01.Location = New System.Drawing.Point(9, 29)
        Me.btnPCF01.Name = "btnPCF01"
        Me.btnPCF01.Size = New System.Drawing.Size(240, 31)
        ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF01.Style = ButtonStyle1
        Me.btnPCF01.TabIndex = 0
        Me.btnPCF01.Text = "Clientes - Faturação"
        '
        'btnPCF02
        '
        Me.btnPCF02.Description = Nothing
        Me.btnPCF02.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF02.Location = New System.Drawing.Point(9, 62)
        Me.btnPCF02.Name = "btnPCF02"
        Me.btnPCF02.Size = New System.Drawing.Size(240, 31)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF02.Style = ButtonStyle2
        Me.btnPCF02.TabIndex = 1
        Me.btnPCF02.Text = "Fornecedores - Stocks"
        '
        'btnPCF07
        '
        Me.btnPCF07.Description = Nothing
        Me.btnPCF07.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF07.Location = New System.Drawing.Point(9, 129)
        Me.btnPCF07.Name = "btnPCF07"
        Me.btnPCF07.Size = New System.Drawing.Size(240, 31)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF07.Style = ButtonStyle3
        Me.btnPCF07.TabIndex = 3
        Me.btnPCF07.Text = "Contas a Pagar"
        '
        'btnPCF05
        '
        Me.btnPCF05.Description = Nothing
        Me.btnPCF05.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF05.Location = New System.Drawing.Point(9, 95)
        Me.btnPCF05.Name = "btnPCF05"
        Me.btnPCF05.Size = New System.Drawing.Size(240, 31)
        ButtonStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF05.Style = ButtonStyle4
        Me.btnPCF05.TabIndex = 2
        Me.btnPCF05.Text = "Contas a Receber"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnPCF0L)
        Me.GroupBox1.Controls.Add(Me.btnPCF07)
        Me.GroupBox1.Controls.Add(Me.btnPCF0K)
        Me.GroupBox1.Controls.Add(Me.btnPCF01)
        Me.GroupBox1.Controls.Add(Me.btnPCF0F)
        Me.GroupBox1.Controls.Add(Me.btnPCF05)
        Me.GroupBox1.Controls.Add(Me.btnPCF02)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 121)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 270)
        GroupBoxStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer))
        GroupBoxStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(248, Byte), Integer))
        GroupBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBoxHeaderStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(211, Byte), Integer))
        GroupBoxStyle1.HeaderStyle = GroupBoxHeaderStyle1
        Me.GroupBox1.Style = GroupBoxStyle1
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "Sistema Base"
        '
        'btnPCF0L
        '
        Me.btnPCF0L.Description = Nothing
        Me.btnPCF0L.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF0L.Location = New System.Drawing.Point(9, 162)
        Me.btnPCF0L.Name = "btnPCF0L"
        Me.btnPCF0L.Size = New System.Drawing.Size(240, 31)
        ButtonStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF0L.Style = ButtonStyle5
        Me.btnPCF0L.TabIndex = 4
        Me.btnPCF0L.Text = "Controlo de Encomendas"
        '
        'btnPCF0K
        '
        Me.btnPCF0K.Description = Nothing
        Me.btnPCF0K.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF0K.Location = New System.Drawing.Point(9, 229)
        Me.btnPCF0K.Name = "btnPCF0K"
        Me.btnPCF0K.Size = New System.Drawing.Size(240, 31)
        ButtonStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF0K.Style = ButtonStyle6
        Me.btnPCF0K.TabIndex = 6
        Me.btnPCF0K.Text = "Orçamentos"
        '
        'btnPCF0F
        '
        Me.btnPCF0F.Description = Nothing
        Me.btnPCF0F.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF0F.Location = New System.Drawing.Point(9, 195)
        Me.btnPCF0F.Name = "btnPCF0F"
        Me.btnPCF0F.Size = New System.Drawing.Size(240, 31)
        ButtonStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF0F.Style = ButtonStyle7
        Me.btnPCF0F.TabIndex = 5
        Me.btnPCF0F.Text = "Encomendas a Fornecedores"
        '
        'btnPCF0Q
        '
        Me.btnPCF0Q.Description = Nothing
        Me.btnPCF0Q.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF0Q.Location = New System.Drawing.Point(12, 61)
        Me.btnPCF0Q.Name = "btnPCF0Q"
        Me.btnPCF0Q.Size = New System.Drawing.Size(240, 31)
        ButtonStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF0Q.Style = ButtonStyle8
        Me.btnPCF0Q.TabIndex = 1
        Me.btnPCF0Q.Text = "Impressão de Mapas 2"
        '
        'btnPCF0M
        '
        Me.btnPCF0M.Description = Nothing
        Me.btnPCF0M.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF0M.Location = New System.Drawing.Point(12, 130)
        Me.btnPCF0M.Name = "btnPCF0M"
        Me.btnPCF0M.Size = New System.Drawing.Size(240, 31)
        ButtonStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF0M.Style = ButtonStyle9
        Me.btnPCF0M.TabIndex = 3
        Me.btnPCF0M.Text = "Utilitários Diversos 2"
        '
        'btnPCF0O
        '
        Me.btnPCF0O.Description = Nothing
        Me.btnPCF0O.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF0O.Location = New System.Drawing.Point(12, 96)
        Me.btnPCF0O.Name = "btnPCF0O"
        Me.btnPCF0O.Size = New System.Drawing.Size(240, 31)
        ButtonStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF0O.Style = ButtonStyle10
        Me.btnPCF0O.TabIndex = 2
        Me.btnPCF0O.Text = "Utilitários Diversos 1"
        '
        'btnPCF0I
        '
        Me.btnPCF0I.Description = Nothing
        Me.btnPCF0I.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF0I.Location = New System.Drawing.Point(12, 27)
        Me.btnPCF0I.Name = "btnPCF0I"
        Me.btnPCF0I.Size = New System.Drawing.Size(240, 31)
        ButtonStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF0I.Style = ButtonStyle11
        Me.btnPCF0I.TabIndex = 0
        Me.btnPCF0I.Text = "Impressão de Mapas 1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnPCF04)
        Me.GroupBox2.Controls.Add(Me.btnPCF0R)
        Me.GroupBox2.Controls.Add(Me.btnPCF0N)
        Me.GroupBox2.Location = New System.Drawing.Point(292, 44)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(260, 142)
        GroupBoxStyle2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer))
        GroupBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBoxHeaderStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(27, Byte), Integer))
        GroupBoxHeaderStyle2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(12, Byte), Integer), CType(CType(12, Byte), Integer))
        GroupBoxStyle2.HeaderStyle = GroupBoxHeaderStyle2
        Me.GroupBox2.Style = GroupBoxStyle2
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Módulos Opcionais"
        '
        'btnPCF04
        '
        Me.btnPCF04.Description = Nothing
        Me.btnPCF04.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF04.Location = New System.Drawing.Point(11, 29)
        Me.btnPCF04.Name = "btnPCF04"
        Me.btnPCF04.Size = New System.Drawing.Size(240, 31)
        ButtonStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF04.Style = ButtonStyle12
        Me.btnPCF04.TabIndex = 0
        Me.btnPCF04.Text = "Gestão de Armazéns"
        '
        'btnPCF0R
        '
        Me.btnPCF0R.Description = Nothing
        Me.btnPCF0R.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF0R.Location = New System.Drawing.Point(11, 100)
        Me.btnPCF0R.Name = "btnPCF0R"
        Me.btnPCF0R.Size = New System.Drawing.Size(240, 31)
        ButtonStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF0R.Style = ButtonStyle13
        Me.btnPCF0R.TabIndex = 2
        Me.btnPCF0R.Text = "Gestão de Obras"
        '
        'btnPCF0N
        '
        Me.btnPCF0N.Description = Nothing
        Me.btnPCF0N.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF0N.Location = New System.Drawing.Point(11, 64)
        Me.btnPCF0N.Name = "btnPCF0N"
        Me.btnPCF0N.Size = New System.Drawing.Size(240, 31)
        ButtonStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF0N.Style = ButtonStyle14
        Me.btnPCF0N.TabIndex = 1
        Me.btnPCF0N.Text = "Gestão de Fabrico"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnSAFT)
        Me.GroupBox3.Controls.Add(Me.btnPCF06)
        Me.GroupBox3.Controls.Add(Me.btnPCF0X)
        Me.GroupBox3.Controls.Add(Me.btnPCF0B)
        Me.GroupBox3.Location = New System.Drawing.Point(292, 197)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(260, 174)
        GroupBoxStyle3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer))
        GroupBoxStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBoxHeaderStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(80, Byte), Integer))
        GroupBoxHeaderStyle3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(12, Byte), Integer), CType(CType(12, Byte), Integer))
        GroupBoxStyle3.HeaderStyle = GroupBoxHeaderStyle3
        Me.GroupBox3.Style = GroupBoxStyle3
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Programas de Manutenção"
        '
        'btnSAFT
        '
        Me.btnSAFT.Description = Nothing
        Me.btnSAFT.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSAFT.Location = New System.Drawing.Point(11, 134)
        Me.btnSAFT.Name = "btnSAFT"
        Me.btnSAFT.Size = New System.Drawing.Size(240, 31)
        ButtonStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAFT.Style = ButtonStyle15
        Me.btnSAFT.TabIndex = 3
        Me.btnSAFT.Text = "SAF-T"
        '
        'btnPCF06
        '
        Me.btnPCF06.Description = Nothing
        Me.btnPCF06.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF06.Location = New System.Drawing.Point(11, 28)
        Me.btnPCF06.Name = "btnPCF06"
        Me.btnPCF06.Size = New System.Drawing.Size(240, 31)
        ButtonStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF06.Style = ButtonStyle16
        Me.btnPCF06.TabIndex = 0
        Me.btnPCF06.Text = "Manutenção do Sistema"
        '
        'btnPCF0X
        '
        Me.btnPCF0X.Description = Nothing
        Me.btnPCF0X.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF0X.Location = New System.Drawing.Point(11, 97)
        Me.btnPCF0X.Name = "btnPCF0X"
        Me.btnPCF0X.Size = New System.Drawing.Size(240, 31)
        ButtonStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF0X.Style = ButtonStyle17
        Me.btnPCF0X.TabIndex = 2
        Me.btnPCF0X.Text = "Indexação da Base de Dados"
        '
        'btnPCF0B
        '
        Me.btnPCF0B.Description = Nothing
        Me.btnPCF0B.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPCF0B.Location = New System.Drawing.Point(11, 63)
        Me.btnPCF0B.Name = "btnPCF0B"
        Me.btnPCF0B.Size = New System.Drawing.Size(240, 31)
        ButtonStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCF0B.Style = ButtonStyle18
        Me.btnPCF0B.TabIndex = 1
        Me.btnPCF0B.Text = "Ficheiros Base e Tabelas"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(11, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(239, 89)
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Style = LabelStyle1
        Me.Label1.TabIndex = 22
        Me.Label1.TabStop = False
        Me.Label1.Text = "Label1"
        '
        'NicePanel02
        '
        Me.NicePanel02.BackColor = System.Drawing.Color.Transparent
        Me.NicePanel02.CollapseButton = False
        ContainerImage1.Alignment = System.Drawing.ContentAlignment.BottomRight
        ContainerImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        ContainerImage1.Image = Nothing
        ContainerImage1.Size = PureComponents.NicePanel.ContainerImageSize.Original
        ContainerImage1.Transparency = 50
        Me.NicePanel02.ContainerImage = ContainerImage1
        Me.NicePanel02.ContextMenuButton = False
        Me.NicePanel02.Controls.Add(Me.btnPass)
        Me.NicePanel02.Controls.Add(Me.sPassword)
        Me.NicePanel02.Controls.Add(Me.Label1)
        HeaderImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        HeaderImage1.Image = Nothing
        Me.NicePanel02.FooterImage = HeaderImage1
        Me.NicePanel02.FooterText = "PureComponents NicePanel for .NET WinForms V1.0."
        Me.NicePanel02.FooterVisible = False
        Me.NicePanel02.ForeColor = System.Drawing.Color.Black
        HeaderImage2.ClipArt = PureComponents.NicePanel.ImageClipArt.Security
        HeaderImage2.Image = Nothing
        Me.NicePanel02.HeaderImage = HeaderImage2
        Me.NicePanel02.HeaderText = "Funcionalidades"
        Me.NicePanel02.IsExpanded = True
        Me.NicePanel02.Location = New System.Drawing.Point(292, 414)
        Me.NicePanel02.Name = "NicePanel02"
        Me.NicePanel02.OriginalFooterVisible = False
        Me.NicePanel02.OriginalHeight = 0
        Me.NicePanel02.Resizable = False
        Me.NicePanel02.Size = New System.Drawing.Size(260, 146)
        ContainerStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        ContainerStyle1.BaseColor = System.Drawing.Color.Transparent
        ContainerStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        ContainerStyle1.BorderStyle = PureComponents.NicePanel.BorderStyle.FlatThick
        ContainerStyle1.CaptionAlign = PureComponents.NicePanel.CaptionAlign.Left
        ContainerStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(252, Byte), Integer))
        ContainerStyle1.FillStyle = CType(4, PureComponents.NicePanel.FillStyle)
        ContainerStyle1.FlashItemBackColor = System.Drawing.Color.Red
        ContainerStyle1.FocusItemBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        ContainerStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ContainerStyle1.ForeColor = System.Drawing.Color.Black
        ContainerStyle1.Shape = PureComponents.NicePanel.Shape.RoundCorner
        PanelStyle1.ContainerStyle = ContainerStyle1
        PanelHeaderStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle1.FillStyle = PureComponents.NicePanel.FillStyle.Horizontal
        PanelHeaderStyle1.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle1.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle1.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        PanelHeaderStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(237, Byte), Integer))
        PanelHeaderStyle1.Size = PureComponents.NicePanel.PanelHeaderSize.Normal
        PanelStyle1.FooterStyle = PanelHeaderStyle1
        PanelHeaderStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle2.FadeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle2.FillStyle = PureComponents.NicePanel.FillStyle.Vertical
        PanelHeaderStyle2.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle2.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle2.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        PanelHeaderStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(251, Byte), Integer))
        PanelHeaderStyle2.Size = PureComponents.NicePanel.PanelHeaderSize.Large
        PanelStyle1.HeaderStyle = PanelHeaderStyle2
        Me.NicePanel02.Style = PanelStyle1
        Me.NicePanel02.TabIndex = 7
        '
        'btnPass
        '
        Me.btnPass.Description = Nothing
        Me.btnPass.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPass.Location = New System.Drawing.Point(175, 108)
        Me.btnPass.Name = "btnPass"
        Me.btnPass.Size = New System.Drawing.Size(63, 24)
        ButtonStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ButtonStyle19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPass.Style = ButtonStyle19
        Me.btnPass.TabIndex = 24
        Me.btnPass.Text = "OK"
        '
        'sPassword
        '
        Me.sPassword.Location = New System.Drawing.Point(30, 108)
        Me.sPassword.MaxLength = 12
        Me.sPassword.Name = "sPassword"
        Me.sPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.sPassword.Size = New System.Drawing.Size(139, 24)
        Me.sPassword.TabIndex = 23
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnPCF0I)
        Me.GroupBox5.Controls.Add(Me.btnPCF0M)
        Me.GroupBox5.Controls.Add(Me.btnPCF0Q)
        Me.GroupBox5.Controls.Add(Me.btnPCF0O)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 397)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(260, 170)
        GroupBoxStyle4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer))
        GroupBoxStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBoxHeaderStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        GroupBoxHeaderStyle4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(12, Byte), Integer), CType(CType(12, Byte), Integer))
        GroupBoxStyle4.HeaderStyle = GroupBoxHeaderStyle4
        Me.GroupBox5.Style = GroupBoxStyle4
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Programas Auxiliares"
        '
        'btnExit
        '
        Me.btnExit.Description = Nothing
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnExit.Location = New System.Drawing.Point(302, 377)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(240, 31)
        ButtonStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ButtonStyle20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnExit.Style = ButtonStyle20
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Saída deste Menu"
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.LightBlue
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(566, 602)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.NicePanel02)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dranovik ver 7.3 - Menu Principal"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF05, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.btnPCF0L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF0K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF0F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF0Q, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF0M, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF0O, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF0I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.btnPCF04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF0R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF0N, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.btnSAFT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF0X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCF0B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NicePanel02.ResumeLayout(False)
        Me.NicePanel02.PerformLayout()
        CType(Me.btnPass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents InformaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlteraçõesRecentesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtensoesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadMeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaídaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizaçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Versão73ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CaldaTixToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents btnPCF01 As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF02 As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF07 As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF05 As PureComponents.EntrySet.Controls.Button
    Friend WithEvents GroupBox1 As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents btnPCF0I As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF0L As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF0K As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF0F As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF0Q As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF0M As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF0O As PureComponents.EntrySet.Controls.Button
    Friend WithEvents GroupBox2 As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents btnPCF04 As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF0R As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF0N As PureComponents.EntrySet.Controls.Button
    Friend WithEvents GroupBox3 As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents btnPCF06 As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF0X As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnPCF0B As PureComponents.EntrySet.Controls.Button
    Friend WithEvents Label1 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents NicePanel02 As PureComponents.NicePanel.NicePanel
    Friend WithEvents GroupBox5 As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents btnExit As PureComponents.EntrySet.Controls.Button
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSAFT As PureComponents.EntrySet.Controls.Button
    Friend WithEvents sPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnPass As PureComponents.EntrySet.Controls.Button

End Class
