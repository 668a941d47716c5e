Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.PicA = New System.Windows.Forms.PictureBox()
        Me.PicR = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.picwait = New System.Windows.Forms.PictureBox()
        Me.PicPause = New System.Windows.Forms.PictureBox()
        Me.PicResume = New System.Windows.Forms.PictureBox()
        Me.PicOCR = New System.Windows.Forms.PictureBox()
        Me.PicStop = New System.Windows.Forms.PictureBox()
        Me.PicNext = New System.Windows.Forms.PictureBox()
        Me.Picprev = New System.Windows.Forms.PictureBox()
        Me.PicRead = New System.Windows.Forms.PictureBox()
        Me.Picmp3 = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.picsetting = New System.Windows.Forms.PictureBox()
        Me.lblReader = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GTrackBar1 = New gTrackBar.gTrackBar()
        Me.PB_reader = New System.Windows.Forms.PictureBox()
        Me.Lbl_languages = New System.Windows.Forms.Label()
        Me.Lbl_readers = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox54 = New System.Windows.Forms.PictureBox()
        Me.PictureBox53 = New System.Windows.Forms.PictureBox()
        Me.PictureBox52 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox56 = New System.Windows.Forms.PictureBox()
        Me.PictureBox55 = New System.Windows.Forms.PictureBox()
        Me.PictureBox57 = New System.Windows.Forms.PictureBox()
        Me.PictureBox58 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox48 = New System.Windows.Forms.PictureBox()
        Me.PictureBox47 = New System.Windows.Forms.PictureBox()
        Me.PictureBox46 = New System.Windows.Forms.PictureBox()
        Me.PictureBox49 = New System.Windows.Forms.PictureBox()
        Me.PictureBox50 = New System.Windows.Forms.PictureBox()
        Me.PictureBox51 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox42 = New System.Windows.Forms.PictureBox()
        Me.PictureBox41 = New System.Windows.Forms.PictureBox()
        Me.PictureBox40 = New System.Windows.Forms.PictureBox()
        Me.PictureBox43 = New System.Windows.Forms.PictureBox()
        Me.PictureBox44 = New System.Windows.Forms.PictureBox()
        Me.PictureBox45 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox39 = New System.Windows.Forms.PictureBox()
        Me.PictureBox38 = New System.Windows.Forms.PictureBox()
        Me.PictureBox36 = New System.Windows.Forms.PictureBox()
        Me.PictureBox35 = New System.Windows.Forms.PictureBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel47 = New System.Windows.Forms.Panel()
        Me.Panel48 = New System.Windows.Forms.Panel()
        Me.Panel46 = New System.Windows.Forms.Panel()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Panel44 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox34 = New System.Windows.Forms.PictureBox()
        Me.PictureBox37 = New System.Windows.Forms.PictureBox()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FromFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromScannerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel40 = New System.Windows.Forms.Panel()
        Me.picfeedback = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.RchText = New System.Windows.Forms.RichTextBox()
        Me.ContextMenuStrip7 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConToolCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConToolCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContoolPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContoolUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel41 = New System.Windows.Forms.Panel()
        Me.Panel42 = New System.Windows.Forms.Panel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToRTFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToHTMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToDocToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.USSpanishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrenchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PeterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HelpFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisitDallaRixWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMoreVoicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReenterSerialnumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeactiveSerialnumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutUsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel3 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.PictureBox()
        Me.Panel33 = New System.Windows.Forms.PictureBox()
        Me.Panel34 = New System.Windows.Forms.PictureBox()
        Me.Panel35 = New System.Windows.Forms.PictureBox()
        Me.Panel36 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip8 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_languages = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CMS_readers = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PanelVoice = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.picfreevoice = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CombLocal = New System.Windows.Forms.ComboBox()
        Me.Panelnetvoice = New System.Windows.Forms.Panel()
        Me.Lbltishi = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CMBnetvoice = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CMBlang = New System.Windows.Forms.ComboBox()
        Me.Pichdvoice = New System.Windows.Forms.PictureBox()
        Me.picpurchase = New System.Windows.Forms.PictureBox()
        Me.Panelnoreg = New System.Windows.Forms.Panel()
        Me.Picsignup = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.picnotice = New System.Windows.Forms.PictureBox()
        CType(Me.PicA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.picwait, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicResume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicOCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picprev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picmp3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.picsetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_reader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.PictureBox54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.PictureBox56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox58, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.PictureBox48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox51, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.Panel47.SuspendLayout()
        Me.Panel46.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel44.SuspendLayout()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.Panel40.SuspendLayout()
        CType(Me.picfeedback, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel45.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip7.SuspendLayout()
        Me.Panel41.SuspendLayout()
        Me.Panel42.SuspendLayout()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        CType(Me.Panel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip6.SuspendLayout()
        Me.ContextMenuStrip8.SuspendLayout()
        Me.CMS_languages.SuspendLayout()
        Me.CMS_readers.SuspendLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelVoice.SuspendLayout()
        CType(Me.picfreevoice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panelnetvoice.SuspendLayout()
        CType(Me.Pichdvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picpurchase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panelnoreg.SuspendLayout()
        CType(Me.Picsignup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picnotice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicA
        '
        Me.PicA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicA.BackColor = System.Drawing.Color.Transparent
        Me.PicA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicA.Image = CType(resources.GetObject("PicA.Image"), System.Drawing.Image)
        Me.PicA.Location = New System.Drawing.Point(759, 71)
        Me.PicA.Name = "PicA"
        Me.PicA.Size = New System.Drawing.Size(110, 41)
        Me.PicA.TabIndex = 11
        Me.PicA.TabStop = False
        '
        'PicR
        '
        Me.PicR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicR.BackColor = System.Drawing.Color.Transparent
        Me.PicR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicR.Image = CType(resources.GetObject("PicR.Image"), System.Drawing.Image)
        Me.PicR.Location = New System.Drawing.Point(644, 71)
        Me.PicR.Name = "PicR"
        Me.PicR.Size = New System.Drawing.Size(110, 41)
        Me.PicR.TabIndex = 10
        Me.PicR.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.Controls.Add(Me.picwait)
        Me.Panel4.Controls.Add(Me.PicPause)
        Me.Panel4.Controls.Add(Me.PicResume)
        Me.Panel4.Controls.Add(Me.PicOCR)
        Me.Panel4.Controls.Add(Me.PicStop)
        Me.Panel4.Controls.Add(Me.PicNext)
        Me.Panel4.Controls.Add(Me.Picprev)
        Me.Panel4.Controls.Add(Me.PicRead)
        Me.Panel4.Location = New System.Drawing.Point(0, 112)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(275, 60)
        Me.Panel4.TabIndex = 3
        '
        'picwait
        '
        Me.picwait.BackColor = System.Drawing.SystemColors.GrayText
        Me.picwait.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picwait.Image = CType(resources.GetObject("picwait.Image"), System.Drawing.Image)
        Me.picwait.Location = New System.Drawing.Point(122, 6)
        Me.picwait.Name = "picwait"
        Me.picwait.Size = New System.Drawing.Size(48, 48)
        Me.picwait.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picwait.TabIndex = 20
        Me.picwait.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picwait, "Pause")
        Me.picwait.Visible = False
        '
        'PicPause
        '
        Me.PicPause.BackColor = System.Drawing.SystemColors.GrayText
        Me.PicPause.BackgroundImage = CType(resources.GetObject("PicPause.BackgroundImage"), System.Drawing.Image)
        Me.PicPause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicPause.Location = New System.Drawing.Point(122, 6)
        Me.PicPause.Name = "PicPause"
        Me.PicPause.Size = New System.Drawing.Size(48, 48)
        Me.PicPause.TabIndex = 19
        Me.PicPause.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicPause, "Pause")
        '
        'PicResume
        '
        Me.PicResume.BackColor = System.Drawing.Color.Transparent
        Me.PicResume.BackgroundImage = CType(resources.GetObject("PicResume.BackgroundImage"), System.Drawing.Image)
        Me.PicResume.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicResume.Location = New System.Drawing.Point(122, 6)
        Me.PicResume.Name = "PicResume"
        Me.PicResume.Size = New System.Drawing.Size(48, 48)
        Me.PicResume.TabIndex = 18
        Me.PicResume.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicResume, "Resume")
        '
        'PicOCR
        '
        Me.PicOCR.BackColor = System.Drawing.SystemColors.Control
        Me.PicOCR.Image = CType(resources.GetObject("PicOCR.Image"), System.Drawing.Image)
        Me.PicOCR.Location = New System.Drawing.Point(27, 15)
        Me.PicOCR.Name = "PicOCR"
        Me.PicOCR.Size = New System.Drawing.Size(26, 28)
        Me.PicOCR.TabIndex = 17
        Me.PicOCR.TabStop = False
        Me.PicOCR.Visible = False
        '
        'PicStop
        '
        Me.PicStop.BackColor = System.Drawing.SystemColors.GrayText
        Me.PicStop.BackgroundImage = CType(resources.GetObject("PicStop.BackgroundImage"), System.Drawing.Image)
        Me.PicStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicStop.Location = New System.Drawing.Point(223, 8)
        Me.PicStop.Name = "PicStop"
        Me.PicStop.Size = New System.Drawing.Size(42, 42)
        Me.PicStop.TabIndex = 15
        Me.PicStop.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicStop, "Stop")
        '
        'PicNext
        '
        Me.PicNext.BackColor = System.Drawing.SystemColors.GrayText
        Me.PicNext.BackgroundImage = CType(resources.GetObject("PicNext.BackgroundImage"), System.Drawing.Image)
        Me.PicNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicNext.Location = New System.Drawing.Point(176, 8)
        Me.PicNext.Name = "PicNext"
        Me.PicNext.Size = New System.Drawing.Size(42, 42)
        Me.PicNext.TabIndex = 14
        Me.PicNext.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicNext, "Next sentence")
        '
        'Picprev
        '
        Me.Picprev.BackColor = System.Drawing.SystemColors.GrayText
        Me.Picprev.BackgroundImage = CType(resources.GetObject("Picprev.BackgroundImage"), System.Drawing.Image)
        Me.Picprev.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picprev.Location = New System.Drawing.Point(73, 8)
        Me.Picprev.Name = "Picprev"
        Me.Picprev.Size = New System.Drawing.Size(42, 42)
        Me.Picprev.TabIndex = 13
        Me.Picprev.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picprev, "Last sentence")
        '
        'PicRead
        '
        Me.PicRead.BackColor = System.Drawing.Color.Transparent
        Me.PicRead.BackgroundImage = CType(resources.GetObject("PicRead.BackgroundImage"), System.Drawing.Image)
        Me.PicRead.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicRead.Location = New System.Drawing.Point(122, 6)
        Me.PicRead.Name = "PicRead"
        Me.PicRead.Size = New System.Drawing.Size(48, 48)
        Me.PicRead.TabIndex = 12
        Me.PicRead.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicRead, "Read")
        '
        'Picmp3
        '
        Me.Picmp3.BackColor = System.Drawing.Color.Transparent
        Me.Picmp3.BackgroundImage = CType(resources.GetObject("Picmp3.BackgroundImage"), System.Drawing.Image)
        Me.Picmp3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picmp3.Image = CType(resources.GetObject("Picmp3.Image"), System.Drawing.Image)
        Me.Picmp3.InitialImage = CType(resources.GetObject("Picmp3.InitialImage"), System.Drawing.Image)
        Me.Picmp3.Location = New System.Drawing.Point(3, 5)
        Me.Picmp3.Name = "Picmp3"
        Me.Picmp3.Size = New System.Drawing.Size(54, 54)
        Me.Picmp3.TabIndex = 16
        Me.Picmp3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picmp3, "To MP3")
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.Controls.Add(Me.Label55)
        Me.Panel5.Controls.Add(Me.picsetting)
        Me.Panel5.Controls.Add(Me.lblReader)
        Me.Panel5.Controls.Add(Me.Picmp3)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.GTrackBar1)
        Me.Panel5.Location = New System.Drawing.Point(275, 112)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(625, 60)
        Me.Panel5.TabIndex = 4
        '
        'Label55
        '
        Me.Label55.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(69, 23)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(54, 17)
        Me.Label55.TabIndex = 55
        Me.Label55.Text = "Speed:"
        '
        'picsetting
        '
        Me.picsetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picsetting.BackColor = System.Drawing.Color.Gray
        Me.picsetting.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picsetting.Image = CType(resources.GetObject("picsetting.Image"), System.Drawing.Image)
        Me.picsetting.Location = New System.Drawing.Point(576, 17)
        Me.picsetting.Name = "picsetting"
        Me.picsetting.Size = New System.Drawing.Size(24, 24)
        Me.picsetting.TabIndex = 50
        Me.picsetting.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picsetting, "Settings")
        '
        'lblReader
        '
        Me.lblReader.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReader.BackColor = System.Drawing.Color.White
        Me.lblReader.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReader.ForeColor = System.Drawing.Color.White
        Me.lblReader.Image = CType(resources.GetObject("lblReader.Image"), System.Drawing.Image)
        Me.lblReader.Location = New System.Drawing.Point(366, 17)
        Me.lblReader.Name = "lblReader"
        Me.lblReader.Size = New System.Drawing.Size(162, 28)
        Me.lblReader.TabIndex = 47
        Me.lblReader.Text = "USEnglish"
        Me.lblReader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(299, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 17)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = " -3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GTrackBar1
        '
        Me.GTrackBar1.AButColorA = System.Drawing.Color.Transparent
        Me.GTrackBar1.AButColorB = System.Drawing.Color.Transparent
        Me.GTrackBar1.AButColorBorder = System.Drawing.Color.Transparent
        Me.GTrackBar1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.GTrackBar1.ArrowColorDown = System.Drawing.Color.Transparent
        Me.GTrackBar1.ArrowColorHover = System.Drawing.Color.Transparent
        Me.GTrackBar1.ArrowColorUp = System.Drawing.Color.Transparent
        Me.GTrackBar1.BackColor = System.Drawing.Color.Transparent
        Me.GTrackBar1.BorderColor = System.Drawing.Color.Transparent
        Me.GTrackBar1.BorderShow = False
        Me.GTrackBar1.BrushDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GTrackBar1.BrushStyle = gTrackBar.gTrackBar.eBrushStyle.Region
        Me.GTrackBar1.ChangeLarge = 1
        Me.GTrackBar1.ChangeSmall = 1
        Me.GTrackBar1.ColorDown = System.Drawing.Color.Transparent
        Me.GTrackBar1.ColorDownBorder = System.Drawing.Color.Transparent
        Me.GTrackBar1.ColorDownHiLt = System.Drawing.Color.Transparent
        Me.GTrackBar1.ColorHover = System.Drawing.Color.Transparent
        Me.GTrackBar1.ColorHoverBorder = System.Drawing.Color.Transparent
        Me.GTrackBar1.ColorHoverHiLt = System.Drawing.Color.Transparent
        Me.GTrackBar1.ColorUp = System.Drawing.Color.Transparent
        Me.GTrackBar1.ColorUpBorder = System.Drawing.Color.Transparent
        Me.GTrackBar1.ColorUpHiLt = System.Drawing.Color.Transparent
        Me.GTrackBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GTrackBar1.FloatValue = True
        Me.GTrackBar1.FloatValueFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GTrackBar1.FloatValueFontColor = System.Drawing.Color.MediumBlue
        Me.GTrackBar1.Label = Nothing
        Me.GTrackBar1.LabelAlighnment = System.Drawing.StringAlignment.Near
        Me.GTrackBar1.LabelColor = System.Drawing.Color.MediumBlue
        Me.GTrackBar1.LabelFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.GTrackBar1.LabelPadding = New System.Windows.Forms.Padding(3)
        Me.GTrackBar1.LabelShow = False
        Me.GTrackBar1.Location = New System.Drawing.Point(116, 21)
        Me.GTrackBar1.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.GTrackBar1.MaxValue = 10
        Me.GTrackBar1.MinValue = -10
        Me.GTrackBar1.Name = "GTrackBar1"
        Me.GTrackBar1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.GTrackBar1.ShowFocus = False
        Me.GTrackBar1.Size = New System.Drawing.Size(202, 24)
        Me.GTrackBar1.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Round
        Me.GTrackBar1.SliderCapStart = System.Drawing.Drawing2D.LineCap.Round
        Me.GTrackBar1.SliderColorHigh = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.GTrackBar1.SliderColorLow = System.Drawing.Color.DarkOrange
        Me.GTrackBar1.SliderFocalPt = CType(resources.GetObject("GTrackBar1.SliderFocalPt"), System.Drawing.PointF)
        Me.GTrackBar1.SliderHighlightPt = CType(resources.GetObject("GTrackBar1.SliderHighlightPt"), System.Drawing.PointF)
        Me.GTrackBar1.SliderImage = CType(resources.GetObject("GTrackBar1.SliderImage"), System.Drawing.Bitmap)
        Me.GTrackBar1.SliderShape = gTrackBar.gTrackBar.eShape.Round
        Me.GTrackBar1.SliderSize = New System.Drawing.Size(18, 18)
        Me.GTrackBar1.SliderWidthHigh = 4
        Me.GTrackBar1.SliderWidthLow = 4
        Me.GTrackBar1.TabIndex = 44
        Me.GTrackBar1.TickColor = System.Drawing.Color.DarkGray
        Me.GTrackBar1.TickInterval = 10
        Me.GTrackBar1.TickType = gTrackBar.gTrackBar.eTickType.None
        Me.GTrackBar1.TickWidth = 5
        Me.ToolTip1.SetToolTip(Me.GTrackBar1, "Speed")
        Me.GTrackBar1.UpDownAutoWidth = True
        Me.GTrackBar1.UpDownShow = True
        Me.GTrackBar1.UpDownWidth = 30
        Me.GTrackBar1.Value = 0
        Me.GTrackBar1.ValueBox = gTrackBar.gTrackBar.eValueBox.None
        Me.GTrackBar1.ValueBoxBackColor = System.Drawing.Color.Transparent
        Me.GTrackBar1.ValueBoxBorder = System.Drawing.Color.Transparent
        Me.GTrackBar1.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GTrackBar1.ValueBoxFontColor = System.Drawing.Color.Transparent
        Me.GTrackBar1.ValueBoxShape = gTrackBar.gTrackBar.eShape.Round
        Me.GTrackBar1.ValueBoxSize = New System.Drawing.Size(1, 1)
        '
        'PB_reader
        '
        Me.PB_reader.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_reader.Location = New System.Drawing.Point(631, 18)
        Me.PB_reader.Name = "PB_reader"
        Me.PB_reader.Size = New System.Drawing.Size(24, 34)
        Me.PB_reader.TabIndex = 60
        Me.PB_reader.TabStop = False
        Me.PB_reader.Visible = False
        '
        'Lbl_languages
        '
        Me.Lbl_languages.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_languages.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_languages.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_languages.Image = CType(resources.GetObject("Lbl_languages.Image"), System.Drawing.Image)
        Me.Lbl_languages.Location = New System.Drawing.Point(262, 259)
        Me.Lbl_languages.Name = "Lbl_languages"
        Me.Lbl_languages.Size = New System.Drawing.Size(57, 34)
        Me.Lbl_languages.TabIndex = 59
        Me.Lbl_languages.Visible = False
        '
        'Lbl_readers
        '
        Me.Lbl_readers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_readers.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_readers.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!)
        Me.Lbl_readers.ForeColor = System.Drawing.Color.White
        Me.Lbl_readers.Image = CType(resources.GetObject("Lbl_readers.Image"), System.Drawing.Image)
        Me.Lbl_readers.Location = New System.Drawing.Point(334, 259)
        Me.Lbl_readers.Name = "Lbl_readers"
        Me.Lbl_readers.Size = New System.Drawing.Size(152, 34)
        Me.Lbl_readers.TabIndex = 58
        Me.Lbl_readers.Text = "Lauren"
        Me.Lbl_readers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_readers.Visible = False
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel6.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel6.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel6.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel6.Location = New System.Drawing.Point(0, 172)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(900, 528)
        Me.Panel6.TabIndex = 5
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 7
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 820.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox54, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox53, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox52, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox1, 6, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox57, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox58, 5, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 512)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(900, 16)
        Me.TableLayoutPanel4.TabIndex = 27
        '
        'PictureBox54
        '
        Me.PictureBox54.BackgroundImage = CType(resources.GetObject("PictureBox54.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox54.Location = New System.Drawing.Point(30, 0)
        Me.PictureBox54.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox54.Name = "PictureBox54"
        Me.PictureBox54.Size = New System.Drawing.Size(10, 16)
        Me.PictureBox54.TabIndex = 25
        Me.PictureBox54.TabStop = False
        '
        'PictureBox53
        '
        Me.PictureBox53.BackgroundImage = CType(resources.GetObject("PictureBox53.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox53.Location = New System.Drawing.Point(14, 0)
        Me.PictureBox53.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox53.Name = "PictureBox53"
        Me.PictureBox53.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox53.TabIndex = 24
        Me.PictureBox53.TabStop = False
        '
        'PictureBox52
        '
        Me.PictureBox52.BackgroundImage = CType(resources.GetObject("PictureBox52.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox52.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox52.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox52.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox52.Name = "PictureBox52"
        Me.PictureBox52.Size = New System.Drawing.Size(14, 16)
        Me.PictureBox52.TabIndex = 23
        Me.PictureBox52.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(886, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(14, 16)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 347.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.PictureBox56, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.PictureBox55, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(40, 0)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(820, 16)
        Me.TableLayoutPanel5.TabIndex = 22
        '
        'PictureBox56
        '
        Me.PictureBox56.BackgroundImage = CType(resources.GetObject("PictureBox56.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox56.Location = New System.Drawing.Point(473, 0)
        Me.PictureBox56.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox56.Name = "PictureBox56"
        Me.PictureBox56.Size = New System.Drawing.Size(347, 16)
        Me.PictureBox56.TabIndex = 7
        Me.PictureBox56.TabStop = False
        '
        'PictureBox55
        '
        Me.PictureBox55.BackgroundImage = CType(resources.GetObject("PictureBox55.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox55.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox55.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox55.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox55.Name = "PictureBox55"
        Me.PictureBox55.Size = New System.Drawing.Size(473, 16)
        Me.PictureBox55.TabIndex = 6
        Me.PictureBox55.TabStop = False
        '
        'PictureBox57
        '
        Me.PictureBox57.BackgroundImage = CType(resources.GetObject("PictureBox57.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox57.Location = New System.Drawing.Point(860, 0)
        Me.PictureBox57.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox57.Name = "PictureBox57"
        Me.PictureBox57.Size = New System.Drawing.Size(10, 16)
        Me.PictureBox57.TabIndex = 26
        Me.PictureBox57.TabStop = False
        '
        'PictureBox58
        '
        Me.PictureBox58.BackgroundImage = CType(resources.GetObject("PictureBox58.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox58.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox58.Location = New System.Drawing.Point(870, 0)
        Me.PictureBox58.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox58.Name = "PictureBox58"
        Me.PictureBox58.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox58.TabIndex = 27
        Me.PictureBox58.TabStop = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 7
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 820.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox48, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox47, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox46, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox49, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox50, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox51, 6, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 173)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(900, 339)
        Me.TableLayoutPanel3.TabIndex = 26
        '
        'PictureBox48
        '
        Me.PictureBox48.BackgroundImage = CType(resources.GetObject("PictureBox48.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox48.Location = New System.Drawing.Point(30, 0)
        Me.PictureBox48.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox48.Name = "PictureBox48"
        Me.PictureBox48.Size = New System.Drawing.Size(10, 339)
        Me.PictureBox48.TabIndex = 8
        Me.PictureBox48.TabStop = False
        '
        'PictureBox47
        '
        Me.PictureBox47.BackgroundImage = CType(resources.GetObject("PictureBox47.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox47.Location = New System.Drawing.Point(14, 0)
        Me.PictureBox47.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox47.Name = "PictureBox47"
        Me.PictureBox47.Size = New System.Drawing.Size(16, 339)
        Me.PictureBox47.TabIndex = 7
        Me.PictureBox47.TabStop = False
        '
        'PictureBox46
        '
        Me.PictureBox46.BackgroundImage = CType(resources.GetObject("PictureBox46.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox46.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox46.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox46.Name = "PictureBox46"
        Me.PictureBox46.Size = New System.Drawing.Size(14, 339)
        Me.PictureBox46.TabIndex = 6
        Me.PictureBox46.TabStop = False
        '
        'PictureBox49
        '
        Me.PictureBox49.BackgroundImage = CType(resources.GetObject("PictureBox49.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox49.Location = New System.Drawing.Point(860, 0)
        Me.PictureBox49.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox49.Name = "PictureBox49"
        Me.PictureBox49.Size = New System.Drawing.Size(10, 339)
        Me.PictureBox49.TabIndex = 9
        Me.PictureBox49.TabStop = False
        '
        'PictureBox50
        '
        Me.PictureBox50.BackgroundImage = CType(resources.GetObject("PictureBox50.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox50.Location = New System.Drawing.Point(870, 0)
        Me.PictureBox50.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox50.Name = "PictureBox50"
        Me.PictureBox50.Size = New System.Drawing.Size(16, 339)
        Me.PictureBox50.TabIndex = 10
        Me.PictureBox50.TabStop = False
        '
        'PictureBox51
        '
        Me.PictureBox51.BackgroundImage = CType(resources.GetObject("PictureBox51.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox51.Location = New System.Drawing.Point(886, 0)
        Me.PictureBox51.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox51.Name = "PictureBox51"
        Me.PictureBox51.Size = New System.Drawing.Size(14, 339)
        Me.PictureBox51.TabIndex = 11
        Me.PictureBox51.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 7
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 820.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox42, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox41, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox40, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox43, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox44, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox45, 6, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 47)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(900, 126)
        Me.TableLayoutPanel2.TabIndex = 25
        '
        'PictureBox42
        '
        Me.PictureBox42.BackgroundImage = CType(resources.GetObject("PictureBox42.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox42.Location = New System.Drawing.Point(30, 0)
        Me.PictureBox42.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox42.Name = "PictureBox42"
        Me.PictureBox42.Size = New System.Drawing.Size(10, 126)
        Me.PictureBox42.TabIndex = 8
        Me.PictureBox42.TabStop = False
        '
        'PictureBox41
        '
        Me.PictureBox41.BackgroundImage = CType(resources.GetObject("PictureBox41.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox41.Location = New System.Drawing.Point(14, 0)
        Me.PictureBox41.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox41.Name = "PictureBox41"
        Me.PictureBox41.Size = New System.Drawing.Size(16, 126)
        Me.PictureBox41.TabIndex = 7
        Me.PictureBox41.TabStop = False
        '
        'PictureBox40
        '
        Me.PictureBox40.BackgroundImage = CType(resources.GetObject("PictureBox40.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox40.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox40.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox40.Name = "PictureBox40"
        Me.PictureBox40.Size = New System.Drawing.Size(14, 126)
        Me.PictureBox40.TabIndex = 6
        Me.PictureBox40.TabStop = False
        '
        'PictureBox43
        '
        Me.PictureBox43.BackgroundImage = CType(resources.GetObject("PictureBox43.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox43.Location = New System.Drawing.Point(860, 0)
        Me.PictureBox43.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox43.Name = "PictureBox43"
        Me.PictureBox43.Size = New System.Drawing.Size(10, 126)
        Me.PictureBox43.TabIndex = 9
        Me.PictureBox43.TabStop = False
        '
        'PictureBox44
        '
        Me.PictureBox44.BackgroundImage = CType(resources.GetObject("PictureBox44.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox44.Location = New System.Drawing.Point(870, 0)
        Me.PictureBox44.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox44.Name = "PictureBox44"
        Me.PictureBox44.Size = New System.Drawing.Size(16, 126)
        Me.PictureBox44.TabIndex = 10
        Me.PictureBox44.TabStop = False
        '
        'PictureBox45
        '
        Me.PictureBox45.BackgroundImage = CType(resources.GetObject("PictureBox45.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox45.Location = New System.Drawing.Point(886, 0)
        Me.PictureBox45.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox45.Name = "PictureBox45"
        Me.PictureBox45.Size = New System.Drawing.Size(14, 126)
        Me.PictureBox45.TabIndex = 11
        Me.PictureBox45.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 820.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox39, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox38, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox36, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox35, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel11, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox34, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox37, 4, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(900, 47)
        Me.TableLayoutPanel1.TabIndex = 24
        '
        'PictureBox39
        '
        Me.PictureBox39.BackgroundImage = CType(resources.GetObject("PictureBox39.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox39.Location = New System.Drawing.Point(886, 0)
        Me.PictureBox39.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox39.Name = "PictureBox39"
        Me.PictureBox39.Size = New System.Drawing.Size(14, 47)
        Me.PictureBox39.TabIndex = 10
        Me.PictureBox39.TabStop = False
        '
        'PictureBox38
        '
        Me.PictureBox38.BackgroundImage = CType(resources.GetObject("PictureBox38.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox38.Location = New System.Drawing.Point(870, 0)
        Me.PictureBox38.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox38.Name = "PictureBox38"
        Me.PictureBox38.Size = New System.Drawing.Size(16, 47)
        Me.PictureBox38.TabIndex = 9
        Me.PictureBox38.TabStop = False
        '
        'PictureBox36
        '
        Me.PictureBox36.BackgroundImage = CType(resources.GetObject("PictureBox36.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox36.Location = New System.Drawing.Point(30, 0)
        Me.PictureBox36.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(10, 47)
        Me.PictureBox36.TabIndex = 7
        Me.PictureBox36.TabStop = False
        '
        'PictureBox35
        '
        Me.PictureBox35.BackgroundImage = CType(resources.GetObject("PictureBox35.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox35.Location = New System.Drawing.Point(14, 0)
        Me.PictureBox35.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(16, 47)
        Me.PictureBox35.TabIndex = 6
        Me.PictureBox35.TabStop = False
        '
        'Panel11
        '
        Me.Panel11.BackgroundImage = CType(resources.GetObject("Panel11.BackgroundImage"), System.Drawing.Image)
        Me.Panel11.Controls.Add(Me.Panel47)
        Me.Panel11.Controls.Add(Me.Panel46)
        Me.Panel11.Controls.Add(Me.Panel44)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(40, 0)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(820, 47)
        Me.Panel11.TabIndex = 4
        '
        'Panel47
        '
        Me.Panel47.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel47.BackgroundImage = CType(resources.GetObject("Panel47.BackgroundImage"), System.Drawing.Image)
        Me.Panel47.Controls.Add(Me.Panel48)
        Me.Panel47.Location = New System.Drawing.Point(621, 0)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(8, 47)
        Me.Panel47.TabIndex = 39
        '
        'Panel48
        '
        Me.Panel48.BackgroundImage = CType(resources.GetObject("Panel48.BackgroundImage"), System.Drawing.Image)
        Me.Panel48.Location = New System.Drawing.Point(3, 11)
        Me.Panel48.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(2, 23)
        Me.Panel48.TabIndex = 0
        '
        'Panel46
        '
        Me.Panel46.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel46.BackgroundImage = CType(resources.GetObject("Panel46.BackgroundImage"), System.Drawing.Image)
        Me.Panel46.Controls.Add(Me.PictureBox16)
        Me.Panel46.Controls.Add(Me.PictureBox9)
        Me.Panel46.Controls.Add(Me.PictureBox10)
        Me.Panel46.Controls.Add(Me.PictureBox6)
        Me.Panel46.Controls.Add(Me.PictureBox5)
        Me.Panel46.Location = New System.Drawing.Point(626, 0)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(194, 47)
        Me.Panel46.TabIndex = 38
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(40, 6)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox16.TabIndex = 35
        Me.PictureBox16.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox16, "Conversation Control")
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(117, 6)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox9.TabIndex = 33
        Me.PictureBox9.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox9, "Spelling Check")
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(152, 6)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox10.TabIndex = 34
        Me.PictureBox10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox10, "Spelling Help")
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(5, 6)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.TabIndex = 30
        Me.PictureBox6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox6, "Pronunciation Editor")
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(75, 6)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(39, 32)
        Me.PictureBox5.TabIndex = 29
        Me.PictureBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "Typing Echo")
        '
        'Panel44
        '
        Me.Panel44.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel44.BackColor = System.Drawing.Color.Transparent
        Me.Panel44.BackgroundImage = CType(resources.GetObject("Panel44.BackgroundImage"), System.Drawing.Image)
        Me.Panel44.Controls.Add(Me.Panel8)
        Me.Panel44.Controls.Add(Me.Panel7)
        Me.Panel44.Controls.Add(Me.PictureBox22)
        Me.Panel44.Controls.Add(Me.PictureBox14)
        Me.Panel44.Controls.Add(Me.PictureBox15)
        Me.Panel44.Controls.Add(Me.PictureBox21)
        Me.Panel44.Controls.Add(Me.PictureBox3)
        Me.Panel44.Controls.Add(Me.PictureBox2)
        Me.Panel44.Controls.Add(Me.PictureBox4)
        Me.Panel44.Controls.Add(Me.PictureBox7)
        Me.Panel44.Controls.Add(Me.PictureBox8)
        Me.Panel44.Location = New System.Drawing.Point(307, 0)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(315, 47)
        Me.Panel44.TabIndex = 37
        '
        'Panel8
        '
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.Location = New System.Drawing.Point(242, 12)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(2, 23)
        Me.Panel8.TabIndex = 38
        '
        'Panel7
        '
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.Location = New System.Drawing.Point(136, 12)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(2, 23)
        Me.Panel7.TabIndex = 37
        '
        'PictureBox22
        '
        Me.PictureBox22.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(16, 15)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(9, 15)
        Me.PictureBox22.TabIndex = 36
        Me.PictureBox22.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox22, "New")
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(174, 6)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox14.TabIndex = 33
        Me.PictureBox14.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox14, "Cut")
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(280, 6)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox15.TabIndex = 34
        Me.PictureBox15.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox15, "Find & Replace")
        '
        'PictureBox21
        '
        Me.PictureBox21.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(246, 6)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox21.TabIndex = 35
        Me.PictureBox21.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox21, "Undo")
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(61, 6)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.TabIndex = 27
        Me.PictureBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "New")
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(27, 6)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 26
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Open File")
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(140, 6)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.TabIndex = 28
        Me.PictureBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "Copy")
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(95, 6)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(39, 32)
        Me.PictureBox7.TabIndex = 31
        Me.PictureBox7.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox7, "Save")
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(208, 6)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox8.TabIndex = 32
        Me.PictureBox8.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox8, "Paste")
        '
        'PictureBox34
        '
        Me.PictureBox34.BackgroundImage = CType(resources.GetObject("PictureBox34.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox34.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox34.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(14, 47)
        Me.PictureBox34.TabIndex = 5
        Me.PictureBox34.TabStop = False
        '
        'PictureBox37
        '
        Me.PictureBox37.BackgroundImage = CType(resources.GetObject("PictureBox37.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox37.Location = New System.Drawing.Point(860, 0)
        Me.PictureBox37.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox37.Name = "PictureBox37"
        Me.PictureBox37.Size = New System.Drawing.Size(10, 47)
        Me.PictureBox37.TabIndex = 8
        Me.PictureBox37.TabStop = False
        '
        'Panel38
        '
        Me.Panel38.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel38.BackColor = System.Drawing.Color.Transparent
        Me.Panel38.BackgroundImage = CType(resources.GetObject("Panel38.BackgroundImage"), System.Drawing.Image)
        Me.Panel38.Location = New System.Drawing.Point(583, -250)
        Me.Panel38.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(241, 212)
        Me.Panel38.TabIndex = 7
        Me.Panel38.Visible = False
        '
        'Panel39
        '
        Me.Panel39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel39.BackgroundImage = CType(resources.GetObject("Panel39.BackgroundImage"), System.Drawing.Image)
        Me.Panel39.Location = New System.Drawing.Point(0, 112)
        Me.Panel39.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(900, 60)
        Me.Panel39.TabIndex = 9
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FromFileToolStripMenuItem, Me.FromScannerToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(154, 48)
        '
        'FromFileToolStripMenuItem
        '
        Me.FromFileToolStripMenuItem.Name = "FromFileToolStripMenuItem"
        Me.FromFileToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.FromFileToolStripMenuItem.Text = "from file"
        '
        'FromScannerToolStripMenuItem
        '
        Me.FromScannerToolStripMenuItem.Name = "FromScannerToolStripMenuItem"
        Me.FromScannerToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.FromScannerToolStripMenuItem.Text = "from scanner"
        '
        'Panel40
        '
        Me.Panel40.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Panel40.BackColor = System.Drawing.Color.White
        Me.Panel40.Controls.Add(Me.picfeedback)
        Me.Panel40.Controls.Add(Me.PictureBox17)
        Me.Panel40.Controls.Add(Me.Panel45)
        Me.Panel40.Controls.Add(Me.PictureBox13)
        Me.Panel40.Controls.Add(Me.PictureBox12)
        Me.Panel40.Controls.Add(Me.PictureBox11)
        Me.Panel40.Controls.Add(Me.RchText)
        Me.Panel40.Location = New System.Drawing.Point(41, 219)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(817, 465)
        Me.Panel40.TabIndex = 33
        '
        'picfeedback
        '
        Me.picfeedback.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picfeedback.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picfeedback.Image = CType(resources.GetObject("picfeedback.Image"), System.Drawing.Image)
        Me.picfeedback.Location = New System.Drawing.Point(20, 414)
        Me.picfeedback.Name = "picfeedback"
        Me.picfeedback.Size = New System.Drawing.Size(162, 35)
        Me.picfeedback.TabIndex = 101
        Me.picfeedback.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(514, 369)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(61, 27)
        Me.PictureBox17.TabIndex = 100
        Me.PictureBox17.TabStop = False
        Me.PictureBox17.Visible = False
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel45.Controls.Add(Me.Button4)
        Me.Panel45.Controls.Add(Me.Button3)
        Me.Panel45.Controls.Add(Me.ListView1)
        Me.Panel45.Location = New System.Drawing.Point(337, 130)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(143, 205)
        Me.Panel45.TabIndex = 97
        Me.Panel45.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.Location = New System.Drawing.Point(115, 177)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 24)
        Me.Button4.TabIndex = 94
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Location = New System.Drawing.Point(115, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 24)
        Me.Button3.TabIndex = 93
        Me.Button3.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.AliceBlue
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.Location = New System.Drawing.Point(3, 3)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Scrollable = False
        Me.ListView1.Size = New System.Drawing.Size(137, 199)
        Me.ListView1.TabIndex = 92
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'PictureBox13
        '
        Me.PictureBox13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(648, 417)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(22, 23)
        Me.PictureBox13.TabIndex = 37
        Me.PictureBox13.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox13, "Zoom Out")
        '
        'PictureBox12
        '
        Me.PictureBox12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(620, 417)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(22, 23)
        Me.PictureBox12.TabIndex = 36
        Me.PictureBox12.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox12, "Zoom In")
        '
        'PictureBox11
        '
        Me.PictureBox11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(693, 408)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(104, 44)
        Me.PictureBox11.TabIndex = 35
        Me.PictureBox11.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox11, "Floating Bar")
        '
        'RchText
        '
        Me.RchText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RchText.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.RchText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RchText.ContextMenuStrip = Me.ContextMenuStrip7
        Me.RchText.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RchText.HideSelection = False
        Me.RchText.Location = New System.Drawing.Point(24, 17)
        Me.RchText.Name = "RchText"
        Me.RchText.Size = New System.Drawing.Size(770, 379)
        Me.RchText.TabIndex = 25
        Me.RchText.Text = ""
        '
        'ContextMenuStrip7
        '
        Me.ContextMenuStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConToolCopy, Me.ConToolCut, Me.ContoolPaste, Me.ContoolUndo, Me.ToolStripSeparator7, Me.ToolStripMenuItem12})
        Me.ContextMenuStrip7.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip7.Size = New System.Drawing.Size(145, 120)
        '
        'ConToolCopy
        '
        Me.ConToolCopy.Name = "ConToolCopy"
        Me.ConToolCopy.Size = New System.Drawing.Size(144, 22)
        Me.ConToolCopy.Text = "Copy(&C)"
        '
        'ConToolCut
        '
        Me.ConToolCut.Name = "ConToolCut"
        Me.ConToolCut.Size = New System.Drawing.Size(144, 22)
        Me.ConToolCut.Text = "Cut(&T)"
        '
        'ContoolPaste
        '
        Me.ContoolPaste.Name = "ContoolPaste"
        Me.ContoolPaste.Size = New System.Drawing.Size(144, 22)
        Me.ContoolPaste.Text = "Paste(&P)"
        '
        'ContoolUndo
        '
        Me.ContoolUndo.Name = "ContoolUndo"
        Me.ContoolUndo.Size = New System.Drawing.Size(144, 22)
        Me.ContoolUndo.Text = "Undo(&U)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(141, 6)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem12.Text = "Select All(&A)"
        '
        'Panel41
        '
        Me.Panel41.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Panel41.BackColor = System.Drawing.Color.White
        Me.Panel41.Controls.Add(Me.Panel42)
        Me.Panel41.Location = New System.Drawing.Point(41, 219)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(817, 465)
        Me.Panel41.TabIndex = 34
        '
        'Panel42
        '
        Me.Panel42.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel42.AutoScroll = True
        Me.Panel42.BackColor = System.Drawing.Color.White
        Me.Panel42.Controls.Add(Me.WebBrowser1)
        Me.Panel42.Location = New System.Drawing.Point(8, 3)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(790, 459)
        Me.Panel42.TabIndex = 24
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(790, 459)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.Url = New System.Uri("http://www.ttsvendor.example/nafree/index.htm", System.UriKind.Absolute)
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToRTFToolStripMenuItem, Me.ToTextToolStripMenuItem, Me.ToHTMLToolStripMenuItem, Me.ToDocToolStripMenuItem})
        Me.ContextMenuStrip5.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(130, 92)
        '
        'ToRTFToolStripMenuItem
        '
        Me.ToRTFToolStripMenuItem.Name = "ToRTFToolStripMenuItem"
        Me.ToRTFToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ToRTFToolStripMenuItem.Text = "To RTF"
        '
        'ToTextToolStripMenuItem
        '
        Me.ToTextToolStripMenuItem.Name = "ToTextToolStripMenuItem"
        Me.ToTextToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ToTextToolStripMenuItem.Text = "To Text"
        '
        'ToHTMLToolStripMenuItem
        '
        Me.ToHTMLToolStripMenuItem.Name = "ToHTMLToolStripMenuItem"
        Me.ToHTMLToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ToHTMLToolStripMenuItem.Text = "To HTML"
        '
        'ToDocToolStripMenuItem
        '
        Me.ToDocToolStripMenuItem.Name = "ToDocToolStripMenuItem"
        Me.ToDocToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ToDocToolStripMenuItem.Text = "To Doc"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.USSpanishToolStripMenuItem, Me.FrenchToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(138, 48)
        '
        'USSpanishToolStripMenuItem
        '
        Me.USSpanishToolStripMenuItem.Name = "USSpanishToolStripMenuItem"
        Me.USSpanishToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.USSpanishToolStripMenuItem.Text = "USSpanish"
        '
        'FrenchToolStripMenuItem
        '
        Me.FrenchToolStripMenuItem.Name = "FrenchToolStripMenuItem"
        Me.FrenchToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.FrenchToolStripMenuItem.Text = "French"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KateToolStripMenuItem, Me.SamToolStripMenuItem, Me.PeterToolStripMenuItem, Me.HeatherToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(123, 92)
        '
        'KateToolStripMenuItem
        '
        Me.KateToolStripMenuItem.Name = "KateToolStripMenuItem"
        Me.KateToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.KateToolStripMenuItem.Text = "Kate"
        '
        'SamToolStripMenuItem
        '
        Me.SamToolStripMenuItem.Name = "SamToolStripMenuItem"
        Me.SamToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.SamToolStripMenuItem.Text = "Sam"
        '
        'PeterToolStripMenuItem
        '
        Me.PeterToolStripMenuItem.Name = "PeterToolStripMenuItem"
        Me.PeterToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.PeterToolStripMenuItem.Text = "Peter"
        '
        'HeatherToolStripMenuItem
        '
        Me.HeatherToolStripMenuItem.Name = "HeatherToolStripMenuItem"
        Me.HeatherToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.HeatherToolStripMenuItem.Text = "Heather"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpFileToolStripMenuItem, Me.ToolStripMenuItem18, Me.VisitDallaRixWebsiteToolStripMenuItem, Me.AddMoreVoicesToolStripMenuItem, Me.ToolStripSeparator1, Me.ReenterSerialnumberToolStripMenuItem, Me.DeactiveSerialnumberToolStripMenuItem, Me.ToolStripSeparator2, Me.SettingsToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripSeparator3, Me.AboutUsToolStripMenuItem})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(241, 220)
        '
        'HelpFileToolStripMenuItem
        '
        Me.HelpFileToolStripMenuItem.Name = "HelpFileToolStripMenuItem"
        Me.HelpFileToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.HelpFileToolStripMenuItem.Text = "Help File"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(240, 22)
        Me.ToolStripMenuItem18.Text = "FAQ"
        '
        'VisitDallaRixWebsiteToolStripMenuItem
        '
        Me.VisitDallaRixWebsiteToolStripMenuItem.Name = "VisitDallaRixWebsiteToolStripMenuItem"
        Me.VisitDallaRixWebsiteToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.VisitDallaRixWebsiteToolStripMenuItem.Text = "Visit DallaRix Website"
        '
        'AddMoreVoicesToolStripMenuItem
        '
        Me.AddMoreVoicesToolStripMenuItem.Name = "AddMoreVoicesToolStripMenuItem"
        Me.AddMoreVoicesToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.AddMoreVoicesToolStripMenuItem.Text = "Add More Voices"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(237, 6)
        '
        'ReenterSerialnumberToolStripMenuItem
        '
        Me.ReenterSerialnumberToolStripMenuItem.Name = "ReenterSerialnumberToolStripMenuItem"
        Me.ReenterSerialnumberToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ReenterSerialnumberToolStripMenuItem.Text = "Reenter Serialnumber"
        Me.ReenterSerialnumberToolStripMenuItem.Visible = False
        '
        'DeactiveSerialnumberToolStripMenuItem
        '
        Me.DeactiveSerialnumberToolStripMenuItem.Name = "DeactiveSerialnumberToolStripMenuItem"
        Me.DeactiveSerialnumberToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.DeactiveSerialnumberToolStripMenuItem.Text = "Deactive Serialnumber"
        Me.DeactiveSerialnumberToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(237, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.ToolStripMenuItem1.Text = "Configure directory"
        Me.ToolStripMenuItem1.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(237, 6)
        '
        'AboutUsToolStripMenuItem
        '
        Me.AboutUsToolStripMenuItem.Name = "AboutUsToolStripMenuItem"
        Me.AboutUsToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.AboutUsToolStripMenuItem.Text = "About Us"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.Location = New System.Drawing.Point(275, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(106, 112)
        Me.Panel3.TabIndex = 35
        Me.Panel3.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(275, 112)
        Me.Panel1.TabIndex = 36
        Me.Panel1.TabStop = False
        '
        'Panel33
        '
        Me.Panel33.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel33.BackgroundImage = CType(resources.GetObject("Panel33.BackgroundImage"), System.Drawing.Image)
        Me.Panel33.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel33.Location = New System.Drawing.Point(770, 1)
        Me.Panel33.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(30, 23)
        Me.Panel33.TabIndex = 37
        Me.Panel33.TabStop = False
        '
        'Panel34
        '
        Me.Panel34.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel34.BackgroundImage = CType(resources.GetObject("Panel34.BackgroundImage"), System.Drawing.Image)
        Me.Panel34.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel34.Location = New System.Drawing.Point(800, 1)
        Me.Panel34.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(30, 23)
        Me.Panel34.TabIndex = 38
        Me.Panel34.TabStop = False
        '
        'Panel35
        '
        Me.Panel35.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel35.BackgroundImage = CType(resources.GetObject("Panel35.BackgroundImage"), System.Drawing.Image)
        Me.Panel35.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel35.Location = New System.Drawing.Point(830, 1)
        Me.Panel35.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(30, 23)
        Me.Panel35.TabIndex = 39
        Me.Panel35.TabStop = False
        '
        'Panel36
        '
        Me.Panel36.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel36.BackgroundImage = CType(resources.GetObject("Panel36.BackgroundImage"), System.Drawing.Image)
        Me.Panel36.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel36.Location = New System.Drawing.Point(860, 1)
        Me.Panel36.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(30, 23)
        Me.Panel36.TabIndex = 40
        Me.Panel36.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.Location = New System.Drawing.Point(381, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(519, 112)
        Me.Panel2.TabIndex = 41
        Me.Panel2.TabStop = False
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip6.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip6.Size = New System.Drawing.Size(147, 70)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem2.Text = "By Letter"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem3.Text = "By Word"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem4.Text = "By Sentence"
        '
        'ContextMenuStrip8
        '
        Me.ContextMenuStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem6})
        Me.ContextMenuStrip8.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip8.Size = New System.Drawing.Size(131, 48)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem5.Text = "Save"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem6.Text = "Save As..."
        '
        'CMS_languages
        '
        Me.CMS_languages.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16, Me.ToolStripMenuItem17})
        Me.CMS_languages.Name = "ContextMenuStrip1"
        Me.CMS_languages.Size = New System.Drawing.Size(142, 158)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Checked = True
        Me.ToolStripMenuItem9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem9.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToolStripMenuItem9.Image = CType(resources.GetObject("ToolStripMenuItem9.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem9.Text = "US English"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = CType(resources.GetObject("ToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem10.Text = "UK English"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Image = CType(resources.GetObject("ToolStripMenuItem13.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem13.Text = "Spanish"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Image = CType(resources.GetObject("ToolStripMenuItem14.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem14.Text = "German"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Image = CType(resources.GetObject("ToolStripMenuItem15.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem15.Text = "French"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Image = CType(resources.GetObject("ToolStripMenuItem16.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem16.Text = "Italian"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Image = CType(resources.GetObject("ToolStripMenuItem17.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem17.Text = "Arabic"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "Male.png")
        Me.ImageList2.Images.SetKeyName(1, "Male_dis.png")
        Me.ImageList2.Images.SetKeyName(2, "women.png")
        Me.ImageList2.Images.SetKeyName(3, "women_dis.png")
        Me.ImageList2.Images.SetKeyName(4, "men2.png")
        Me.ImageList2.Images.SetKeyName(5, "women2.png")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "US English.png")
        Me.ImageList1.Images.SetKeyName(1, "UK English.png")
        Me.ImageList1.Images.SetKeyName(2, "Spanish.png")
        Me.ImageList1.Images.SetKeyName(3, "German.png")
        Me.ImageList1.Images.SetKeyName(4, "French.png")
        Me.ImageList1.Images.SetKeyName(5, "Italian.png")
        Me.ImageList1.Images.SetKeyName(6, "arabic.png")
        '
        'CMS_readers
        '
        Me.CMS_readers.BackColor = System.Drawing.SystemColors.Control
        Me.CMS_readers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem11})
        Me.CMS_readers.Name = "ContextMenuStrip1"
        Me.CMS_readers.Size = New System.Drawing.Size(203, 70)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Checked = True
        Me.ToolStripMenuItem7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem7.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToolStripMenuItem7.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem7.Text = "USSpanish"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Enabled = False
        Me.ToolStripMenuItem8.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem8.Image = CType(resources.GetObject("ToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem8.Text = "French"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem11.Image = CType(resources.GetObject("ToolStripMenuItem11.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem11.Text = "ToolStripMenuItem11"
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "US English.png")
        Me.ImageList3.Images.SetKeyName(1, "UK English.png")
        Me.ImageList3.Images.SetKeyName(2, "Spanish.png")
        Me.ImageList3.Images.SetKeyName(3, "German.png")
        Me.ImageList3.Images.SetKeyName(4, "French.png")
        Me.ImageList3.Images.SetKeyName(5, "Italian.png")
        Me.ImageList3.Images.SetKeyName(6, "arabic.png")
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'PictureBox18
        '
        Me.PictureBox18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox18.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(704, 1)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(62, 28)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox18.TabIndex = 44
        Me.PictureBox18.TabStop = False
        Me.PictureBox18.Visible = False
        '
        'PanelVoice
        '
        Me.PanelVoice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelVoice.BackColor = System.Drawing.Color.White
        Me.PanelVoice.BackgroundImage = CType(resources.GetObject("PanelVoice.BackgroundImage"), System.Drawing.Image)
        Me.PanelVoice.Controls.Add(Me.Label7)
        Me.PanelVoice.Controls.Add(Me.picfreevoice)
        Me.PanelVoice.Controls.Add(Me.Label4)
        Me.PanelVoice.Controls.Add(Me.Label2)
        Me.PanelVoice.Controls.Add(Me.CombLocal)
        Me.PanelVoice.Controls.Add(Me.PB_reader)
        Me.PanelVoice.Controls.Add(Me.Lbl_readers)
        Me.PanelVoice.Controls.Add(Me.Lbl_languages)
        Me.PanelVoice.Controls.Add(Me.Panelnoreg)
        Me.PanelVoice.Controls.Add(Me.Panelnetvoice)
        Me.PanelVoice.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.PanelVoice.Location = New System.Drawing.Point(237, 163)
        Me.PanelVoice.Name = "PanelVoice"
        Me.PanelVoice.Size = New System.Drawing.Size(659, 302)
        Me.PanelVoice.TabIndex = 45
        Me.PanelVoice.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(38, 147)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 15)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "Free voices are free to use. "
        '
        'picfreevoice
        '
        Me.picfreevoice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picfreevoice.Image = CType(resources.GetObject("picfreevoice.Image"), System.Drawing.Image)
        Me.picfreevoice.Location = New System.Drawing.Point(144, 220)
        Me.picfreevoice.Name = "picfreevoice"
        Me.picfreevoice.Size = New System.Drawing.Size(154, 36)
        Me.picfreevoice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picfreevoice.TabIndex = 66
        Me.picfreevoice.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Location = New System.Drawing.Point(318, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1, 250)
        Me.Label4.TabIndex = 64
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(38, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 15)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Free Voices:"
        '
        'CombLocal
        '
        Me.CombLocal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombLocal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CombLocal.FormattingEnabled = True
        Me.CombLocal.Location = New System.Drawing.Point(38, 84)
        Me.CombLocal.Name = "CombLocal"
        Me.CombLocal.Size = New System.Drawing.Size(197, 23)
        Me.CombLocal.TabIndex = 61
        '
        'Panelnetvoice
        '
        Me.Panelnetvoice.Controls.Add(Me.Lbltishi)
        Me.Panelnetvoice.Controls.Add(Me.Label6)
        Me.Panelnetvoice.Controls.Add(Me.Label5)
        Me.Panelnetvoice.Controls.Add(Me.CMBnetvoice)
        Me.Panelnetvoice.Controls.Add(Me.Label1)
        Me.Panelnetvoice.Controls.Add(Me.CMBlang)
        Me.Panelnetvoice.Controls.Add(Me.Pichdvoice)
        Me.Panelnetvoice.Controls.Add(Me.picpurchase)
        Me.Panelnetvoice.Location = New System.Drawing.Point(325, 30)
        Me.Panelnetvoice.Name = "Panelnetvoice"
        Me.Panelnetvoice.Size = New System.Drawing.Size(313, 250)
        Me.Panelnetvoice.TabIndex = 70
        '
        'Lbltishi
        '
        Me.Lbltishi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbltishi.ForeColor = System.Drawing.Color.Red
        Me.Lbltishi.Location = New System.Drawing.Point(29, 150)
        Me.Lbltishi.Name = "Lbltishi"
        Me.Lbltishi.Size = New System.Drawing.Size(270, 34)
        Me.Lbltishi.TabIndex = 73
        Me.Lbltishi.Text = "Sorry, you have reached the 5000 characters limit today."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(29, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(151, 15)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "HD quality Natural Voices:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(29, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 15)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Voices:"
        '
        'CMBnetvoice
        '
        Me.CMBnetvoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMBnetvoice.FormattingEnabled = True
        Me.CMBnetvoice.Location = New System.Drawing.Point(129, 96)
        Me.CMBnetvoice.Name = "CMBnetvoice"
        Me.CMBnetvoice.Size = New System.Drawing.Size(167, 23)
        Me.CMBnetvoice.TabIndex = 69
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(29, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 15)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Languages:"
        '
        'CMBlang
        '
        Me.CMBlang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMBlang.FormattingEnabled = True
        Me.CMBlang.Location = New System.Drawing.Point(129, 54)
        Me.CMBlang.Name = "CMBlang"
        Me.CMBlang.Size = New System.Drawing.Size(165, 23)
        Me.CMBlang.TabIndex = 68
        '
        'Pichdvoice
        '
        Me.Pichdvoice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pichdvoice.Image = CType(resources.GetObject("Pichdvoice.Image"), System.Drawing.Image)
        Me.Pichdvoice.Location = New System.Drawing.Point(96, 190)
        Me.Pichdvoice.Name = "Pichdvoice"
        Me.Pichdvoice.Size = New System.Drawing.Size(203, 36)
        Me.Pichdvoice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pichdvoice.TabIndex = 67
        Me.Pichdvoice.TabStop = False
        '
        'picpurchase
        '
        Me.picpurchase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picpurchase.Image = CType(resources.GetObject("picpurchase.Image"), System.Drawing.Image)
        Me.picpurchase.Location = New System.Drawing.Point(96, 190)
        Me.picpurchase.Name = "picpurchase"
        Me.picpurchase.Size = New System.Drawing.Size(203, 36)
        Me.picpurchase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picpurchase.TabIndex = 72
        Me.picpurchase.TabStop = False
        '
        'Panelnoreg
        '
        Me.Panelnoreg.Controls.Add(Me.Picsignup)
        Me.Panelnoreg.Controls.Add(Me.Label9)
        Me.Panelnoreg.Controls.Add(Me.Label8)
        Me.Panelnoreg.Location = New System.Drawing.Point(325, 30)
        Me.Panelnoreg.Name = "Panelnoreg"
        Me.Panelnoreg.Size = New System.Drawing.Size(313, 250)
        Me.Panelnoreg.TabIndex = 71
        '
        'Picsignup
        '
        Me.Picsignup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picsignup.Image = CType(resources.GetObject("Picsignup.Image"), System.Drawing.Image)
        Me.Picsignup.Location = New System.Drawing.Point(209, 194)
        Me.Picsignup.Name = "Picsignup"
        Me.Picsignup.Size = New System.Drawing.Size(83, 36)
        Me.Picsignup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picsignup.TabIndex = 65
        Me.Picsignup.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(21, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(277, 70)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "You are welcome to join us, please sign in to try more than 30 HD natural voices " & _
            "of 8 languages. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(21, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(151, 15)
        Me.Label8.TabIndex = 63
        Me.Label8.Text = "HD quality Natural Voices:"
        '
        'picnotice
        '
        Me.picnotice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picnotice.Image = CType(resources.GetObject("picnotice.Image"), System.Drawing.Image)
        Me.picnotice.Location = New System.Drawing.Point(613, 150)
        Me.picnotice.Name = "picnotice"
        Me.picnotice.Size = New System.Drawing.Size(249, 60)
        Me.picnotice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picnotice.TabIndex = 57
        Me.picnotice.TabStop = False
        Me.picnotice.Visible = False
        '
        'FrmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(900, 700)
        Me.Controls.Add(Me.picnotice)
        Me.Controls.Add(Me.PanelVoice)
        Me.Controls.Add(Me.PictureBox18)
        Me.Controls.Add(Me.Panel40)
        Me.Controls.Add(Me.Panel41)
        Me.Controls.Add(Me.PicA)
        Me.Controls.Add(Me.Panel36)
        Me.Controls.Add(Me.PicR)
        Me.Controls.Add(Me.Panel35)
        Me.Controls.Add(Me.Panel34)
        Me.Controls.Add(Me.Panel33)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel38)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel39)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "[DallaRix]"
        CType(Me.PicA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.picwait, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicResume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicOCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picprev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picmp3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.picsetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_reader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.PictureBox54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.PictureBox56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox58, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.PictureBox48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox51, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.PictureBox42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel47.ResumeLayout(False)
        Me.Panel46.ResumeLayout(False)
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel44.ResumeLayout(False)
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.Panel40.ResumeLayout(False)
        CType(Me.picfeedback, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel45.ResumeLayout(False)
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip7.ResumeLayout(False)
        Me.Panel41.ResumeLayout(False)
        Me.Panel42.ResumeLayout(False)
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        CType(Me.Panel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip6.ResumeLayout(False)
        Me.ContextMenuStrip8.ResumeLayout(False)
        Me.CMS_languages.ResumeLayout(False)
        Me.CMS_readers.ResumeLayout(False)
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelVoice.ResumeLayout(False)
        Me.PanelVoice.PerformLayout()
        CType(Me.picfreevoice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panelnetvoice.ResumeLayout(False)
        Me.Panelnetvoice.PerformLayout()
        CType(Me.Pichdvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picpurchase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panelnoreg.ResumeLayout(False)
        Me.Panelnoreg.PerformLayout()
        CType(Me.Picsignup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picnotice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
