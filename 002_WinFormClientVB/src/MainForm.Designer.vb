<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbServers As System.Windows.Forms.ComboBox
    Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tabServerInfo As System.Windows.Forms.TabPage
    Friend WithEvents btnStratum As System.Windows.Forms.Button
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents tbStratum As System.Windows.Forms.TextBox
    Friend WithEvents tbVersion As System.Windows.Forms.TextBox
    Friend WithEvents tbServerTime As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tabSynchronize As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnSynchronize As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents label12 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbServers = New System.Windows.Forms.ComboBox()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.label12 = New System.Windows.Forms.Label()
        Me.tabServerInfo = New System.Windows.Forms.TabPage()
        Me.btnStratum = New System.Windows.Forms.Button()
        Me.label2 = New System.Windows.Forms.Label()
        Me.tbStratum = New System.Windows.Forms.TextBox()
        Me.tbVersion = New System.Windows.Forms.TextBox()
        Me.tbServerTime = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tabSynchronize = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSynchronize = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.groupBox1.SuspendLayout
        Me.tabServerInfo.SuspendLayout
        Me.tabSynchronize.SuspendLayout
        Me.Panel1.SuspendLayout
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabControl1.SuspendLayout
        Me.SuspendLayout
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(376, 24)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Seleccione um servidor de NTP (data/hora) da lista"
        '
        'cbServers
        '
        Me.cbServers.Items.AddRange(New Object() {"ntp02.oal.ul.pt", "ntp04.oal.ul.pt", "pt.pool.ntp.org", "europe.pool.ntp.org", "pool.ntp.org", "north-america.pool.ntp.org"})
        Me.cbServers.Location = New System.Drawing.Point(121, 19)
        Me.cbServers.Name = "cbServers"
        Me.cbServers.Size = New System.Drawing.Size(246, 21)
        Me.cbServers.TabIndex = 4
        Me.cbServers.Text = "ntp02.oal.ul.pt"
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.Label9)
        Me.groupBox1.Controls.Add(Me.cbServers)
        Me.groupBox1.Controls.Add(Me.label12)
        Me.groupBox1.Location = New System.Drawing.Point(27, 21)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(400, 102)
        Me.groupBox1.TabIndex = 15
        Me.groupBox1.TabStop = false
        '
        'label12
        '
        Me.label12.Location = New System.Drawing.Point(47, 22)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(63, 23)
        Me.label12.TabIndex = 3
        Me.label12.Text = "Servidor:"
        '
        'tabServerInfo
        '
        Me.tabServerInfo.Controls.Add(Me.btnStratum)
        Me.tabServerInfo.Controls.Add(Me.label2)
        Me.tabServerInfo.Controls.Add(Me.tbStratum)
        Me.tabServerInfo.Controls.Add(Me.tbVersion)
        Me.tabServerInfo.Controls.Add(Me.tbServerTime)
        Me.tabServerInfo.Controls.Add(Me.Label6)
        Me.tabServerInfo.Controls.Add(Me.Label7)
        Me.tabServerInfo.Controls.Add(Me.Label10)
        Me.tabServerInfo.Location = New System.Drawing.Point(4, 22)
        Me.tabServerInfo.Name = "tabServerInfo"
        Me.tabServerInfo.Size = New System.Drawing.Size(392, 222)
        Me.tabServerInfo.TabIndex = 1
        Me.tabServerInfo.Text = "Server Info"
        Me.tabServerInfo.Visible = false
        '
        'btnStratum
        '
        Me.btnStratum.Location = New System.Drawing.Point(216, 177)
        Me.btnStratum.Name = "btnStratum"
        Me.btnStratum.Size = New System.Drawing.Size(168, 38)
        Me.btnStratum.TabIndex = 17
        Me.btnStratum.Text = "Obter informação agora"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(24, 82)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(146, 23)
        Me.label2.TabIndex = 15
        Me.label2.Text = "Estrato do Servidor"
        '
        'tbStratum
        '
        Me.tbStratum.Location = New System.Drawing.Point(184, 82)
        Me.tbStratum.Name = "tbStratum"
        Me.tbStratum.ReadOnly = true
        Me.tbStratum.Size = New System.Drawing.Size(200, 20)
        Me.tbStratum.TabIndex = 11
        '
        'tbVersion
        '
        Me.tbVersion.Location = New System.Drawing.Point(184, 106)
        Me.tbVersion.Name = "tbVersion"
        Me.tbVersion.ReadOnly = true
        Me.tbVersion.Size = New System.Drawing.Size(200, 20)
        Me.tbVersion.TabIndex = 12
        '
        'tbServerTime
        '
        Me.tbServerTime.Location = New System.Drawing.Point(184, 130)
        Me.tbServerTime.Name = "tbServerTime"
        Me.tbServerTime.ReadOnly = true
        Me.tbServerTime.Size = New System.Drawing.Size(200, 20)
        Me.tbServerTime.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(146, 23)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Versão do NTP"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(146, 23)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Data/Hora do servidor"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(24, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(347, 54)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Obtem informação sobre o servidor de NTP (Data/Hora). Estrato representa a distanc"& _ 
    "ia relativa entre o seo PC e o servidor. Estrato zero é o ideal."
        '
        'tabSynchronize
        '
        Me.tabSynchronize.Controls.Add(Me.Panel1)
        Me.tabSynchronize.Controls.Add(Me.btnSynchronize)
        Me.tabSynchronize.Location = New System.Drawing.Point(4, 22)
        Me.tabSynchronize.Name = "tabSynchronize"
        Me.tabSynchronize.Size = New System.Drawing.Size(392, 222)
        Me.tabSynchronize.TabIndex = 0
        Me.tabSynchronize.Text = "Sincronização"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(392, 128)
        Me.Panel1.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(112, 77)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(264, 32)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Atenção: este programa necessita de direitos de Administrador para poder alterar a"& _ 
    " data/hora do computador."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"),System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(104, 120)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = false
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(112, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(264, 48)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Sincroniza a data/hora do computador com a data/hora do servidor de NTP indicado.."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSynchronize
        '
        Me.btnSynchronize.Location = New System.Drawing.Point(216, 178)
        Me.btnSynchronize.Name = "btnSynchronize"
        Me.btnSynchronize.Size = New System.Drawing.Size(168, 37)
        Me.btnSynchronize.TabIndex = 10
        Me.btnSynchronize.Text = "Sincronizar agora"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabSynchronize)
        Me.TabControl1.Controls.Add(Me.tabServerInfo)
        Me.TabControl1.Location = New System.Drawing.Point(27, 142)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(400, 248)
        Me.TabControl1.TabIndex = 17
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(456, 420)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = false
        Me.Name = "MainForm"
        Me.Text = "L2000 Ajusta data/hora do computador"
        Me.groupBox1.ResumeLayout(false)
        Me.tabServerInfo.ResumeLayout(false)
        Me.tabServerInfo.PerformLayout
        Me.tabSynchronize.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabControl1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

End Class
