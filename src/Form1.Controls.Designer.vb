Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.RTF2 = New System.Windows.Forms.RichTextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.Button62 = New System.Windows.Forms.Button()
        Me.Button61 = New System.Windows.Forms.Button()
        Me.Button60 = New System.Windows.Forms.Button()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Button58 = New System.Windows.Forms.Button()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.Button56 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Button68 = New System.Windows.Forms.Button()
        Me.Button69 = New System.Windows.Forms.Button()
        Me.Button70 = New System.Windows.Forms.Button()
        Me.Button71 = New System.Windows.Forms.Button()
        Me.Button72 = New System.Windows.Forms.Button()
        Me.Button73 = New System.Windows.Forms.Button()
        Me.Button74 = New System.Windows.Forms.Button()
        Me.Button75 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.VersionBuild = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button172 = New System.Windows.Forms.Button()
        Me.Button171 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.RTF1 = New System.Windows.Forms.RichTextBox()
        Me.Button76 = New System.Windows.Forms.Button()
        Me.RTF3 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button91 = New System.Windows.Forms.Button()
        Me.Button165 = New System.Windows.Forms.Button()
        Me.Button175 = New System.Windows.Forms.Button()
        Me.Button78 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button87 = New System.Windows.Forms.Button()
        Me.Button85 = New System.Windows.Forms.Button()
        Me.Button86 = New System.Windows.Forms.Button()
        Me.Button84 = New System.Windows.Forms.Button()
        Me.Button83 = New System.Windows.Forms.Button()
        Me.Button82 = New System.Windows.Forms.Button()
        Me.Button81 = New System.Windows.Forms.Button()
        Me.Button80 = New System.Windows.Forms.Button()
        Me.Button79 = New System.Windows.Forms.Button()
        Me.Button88 = New System.Windows.Forms.Button()
        Me.Button89 = New System.Windows.Forms.Button()
        Me.Button90 = New System.Windows.Forms.Button()
        Me.Button92 = New System.Windows.Forms.Button()
        Me.Button93 = New System.Windows.Forms.Button()
        Me.Button94 = New System.Windows.Forms.Button()
        Me.Button95 = New System.Windows.Forms.Button()
        Me.Button96 = New System.Windows.Forms.Button()
        Me.Button97 = New System.Windows.Forms.Button()
        Me.Button98 = New System.Windows.Forms.Button()
        Me.Button99 = New System.Windows.Forms.Button()
        Me.Button100 = New System.Windows.Forms.Button()
        Me.Button101 = New System.Windows.Forms.Button()
        Me.Button102 = New System.Windows.Forms.Button()
        Me.Button103 = New System.Windows.Forms.Button()
        Me.Button104 = New System.Windows.Forms.Button()
        Me.Button105 = New System.Windows.Forms.Button()
        Me.Button106 = New System.Windows.Forms.Button()
        Me.Button107 = New System.Windows.Forms.Button()
        Me.Button108 = New System.Windows.Forms.Button()
        Me.Button109 = New System.Windows.Forms.Button()
        Me.Button110 = New System.Windows.Forms.Button()
        Me.Button111 = New System.Windows.Forms.Button()
        Me.Button112 = New System.Windows.Forms.Button()
        Me.Button113 = New System.Windows.Forms.Button()
        Me.Button114 = New System.Windows.Forms.Button()
        Me.Button115 = New System.Windows.Forms.Button()
        Me.Button116 = New System.Windows.Forms.Button()
        Me.Button117 = New System.Windows.Forms.Button()
        Me.Button118 = New System.Windows.Forms.Button()
        Me.Button119 = New System.Windows.Forms.Button()
        Me.Button120 = New System.Windows.Forms.Button()
        Me.Button121 = New System.Windows.Forms.Button()
        Me.Button122 = New System.Windows.Forms.Button()
        Me.Button123 = New System.Windows.Forms.Button()
        Me.Button124 = New System.Windows.Forms.Button()
        Me.Button125 = New System.Windows.Forms.Button()
        Me.Button126 = New System.Windows.Forms.Button()
        Me.Button127 = New System.Windows.Forms.Button()
        Me.Button128 = New System.Windows.Forms.Button()
        Me.Button129 = New System.Windows.Forms.Button()
        Me.Button130 = New System.Windows.Forms.Button()
        Me.Button131 = New System.Windows.Forms.Button()
        Me.Button132 = New System.Windows.Forms.Button()
        Me.Button133 = New System.Windows.Forms.Button()
        Me.Button134 = New System.Windows.Forms.Button()
        Me.Button135 = New System.Windows.Forms.Button()
        Me.Button136 = New System.Windows.Forms.Button()
        Me.Button137 = New System.Windows.Forms.Button()
        Me.Button138 = New System.Windows.Forms.Button()
        Me.Button139 = New System.Windows.Forms.Button()
        Me.Button140 = New System.Windows.Forms.Button()
        Me.Button141 = New System.Windows.Forms.Button()
        Me.Button142 = New System.Windows.Forms.Button()
        Me.Button143 = New System.Windows.Forms.Button()
        Me.Button144 = New System.Windows.Forms.Button()
        Me.Button145 = New System.Windows.Forms.Button()
        Me.Button147 = New System.Windows.Forms.Button()
        Me.Button148 = New System.Windows.Forms.Button()
        Me.Button149 = New System.Windows.Forms.Button()
        Me.Button150 = New System.Windows.Forms.Button()
        Me.Button151 = New System.Windows.Forms.Button()
        Me.Button152 = New System.Windows.Forms.Button()
        Me.Button153 = New System.Windows.Forms.Button()
        Me.Button154 = New System.Windows.Forms.Button()
        Me.Button155 = New System.Windows.Forms.Button()
        Me.Button156 = New System.Windows.Forms.Button()
        Me.Button157 = New System.Windows.Forms.Button()
        Me.Button158 = New System.Windows.Forms.Button()
        Me.Button159 = New System.Windows.Forms.Button()
        Me.Button160 = New System.Windows.Forms.Button()
        Me.Button161 = New System.Windows.Forms.Button()
        Me.Button162 = New System.Windows.Forms.Button()
        Me.Button163 = New System.Windows.Forms.Button()
        Me.Button164 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip4 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip5 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip6 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip7 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip8 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip9 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip10 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip11 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip12 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip13 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip14 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip15 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip16 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip17 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip18 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip19 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip20 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip21 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip22 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip23 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip24 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip25 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip26 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip27 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip28 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip29 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip30 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip31 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip32 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip33 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip34 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip35 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip36 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip37 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip38 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip39 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip40 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip41 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip42 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip43 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip44 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip45 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip46 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip47 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip48 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip49 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip50 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip51 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip52 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip53 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip54 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip55 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip56 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip57 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip58 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip59 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip60 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip61 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip62 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip63 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip64 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip65 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip66 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip67 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip68 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip69 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip70 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip71 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip72 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip73 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip74 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip75 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button146 = New System.Windows.Forms.Button()
        Me.Web = New System.Windows.Forms.WebBrowser()
        Me.ToolTip76 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button166 = New System.Windows.Forms.Button()
        Me.ToolTip77 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip78 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip79 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip80 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip81 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip82 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip83 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip84 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RTF4 = New System.Windows.Forms.RichTextBox()
        Me.Button167 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.RTF5 = New System.Windows.Forms.RichTextBox()
        Me.RTF6 = New System.Windows.Forms.RichTextBox()
        Me.Button168 = New System.Windows.Forms.Button()
        Me.Button170 = New System.Windows.Forms.Button()
        Me.Button173 = New System.Windows.Forms.Button()
        Me.Button77 = New System.Windows.Forms.Button()
        Me.ToolTip85 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip86 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip87 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip88 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip89 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip90 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip91 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip92 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip93 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip94 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip95 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip96 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip97 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip98 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip99 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip100 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip101 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip102 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip103 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip104 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip105 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip106 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip107 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip108 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip109 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip110 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip111 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip112 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip113 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip114 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip115 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip116 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip117 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip118 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip119 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip120 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip121 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip122 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip123 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip124 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip125 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip126 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip127 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip128 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip129 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip130 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip131 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip132 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip133 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip134 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip135 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip136 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip137 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip138 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip139 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip140 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip141 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip142 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip143 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip144 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip145 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip146 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip147 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip148 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip149 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LV1 = New System.Windows.Forms.ListView()
        Me.Player = New AxWMPLib.AxWindowsMediaPlayer()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RTHistory = New System.Windows.Forms.RichTextBox()
        Me.ToolTip150 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LV2 = New System.Windows.Forms.ListView()
        Me.ToolTip151 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LV3 = New System.Windows.Forms.ListView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button177 = New System.Windows.Forms.Button()
        Me.Button176 = New System.Windows.Forms.Button()
        Me.Button169 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ToolTip152 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip153 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip154 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1118, 119)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(66, 28)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "SOP"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(205, 25)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Collection Title Text"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(872, 0)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(172, 27)
        Me.TextBox1.TabIndex = 4
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Yellow
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(1120, 192)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(66, 24)
        Me.Button3.TabIndex = 5
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1119, 147)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Label2"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(1120, 612)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(66, 28)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "HELP"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(1119, 32)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(66, 28)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = "BIBLE"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'RTF2
        '
        Me.RTF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTF2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.RTF2.HideSelection = False
        Me.RTF2.Location = New System.Drawing.Point(1204, 189)
        Me.RTF2.Margin = New System.Windows.Forms.Padding(2)
        Me.RTF2.Name = "RTF2"
        Me.RTF2.ReadOnly = True
        Me.RTF2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RTF2.Size = New System.Drawing.Size(58, 106)
        Me.RTF2.TabIndex = 9
        Me.RTF2.Text = ""
        Me.RTF2.WordWrap = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Cyan
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Location = New System.Drawing.Point(1120, 244)
        Me.Button5.Margin = New System.Windows.Forms.Padding(2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(66, 24)
        Me.Button5.TabIndex = 10
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Chartreuse
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(1120, 218)
        Me.Button6.Margin = New System.Windows.Forms.Padding(2)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(66, 24)
        Me.Button6.TabIndex = 11
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.LightPink
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(1120, 270)
        Me.Button7.Margin = New System.Windows.Forms.Padding(2)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(66, 24)
        Me.Button7.TabIndex = 12
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.Location = New System.Drawing.Point(1119, 310)
        Me.Button8.Margin = New System.Windows.Forms.Padding(2)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(66, 28)
        Me.Button8.TabIndex = 13
        Me.Button8.Text = "ERASE"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.NavajoWhite
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Location = New System.Drawing.Point(1120, 390)
        Me.Button9.Margin = New System.Windows.Forms.Padding(2)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(66, 28)
        Me.Button9.TabIndex = 14
        Me.Button9.Text = "History"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button66)
        Me.GroupBox1.Controls.Add(Me.Button65)
        Me.GroupBox1.Controls.Add(Me.Button64)
        Me.GroupBox1.Controls.Add(Me.Button63)
        Me.GroupBox1.Controls.Add(Me.Button62)
        Me.GroupBox1.Controls.Add(Me.Button61)
        Me.GroupBox1.Controls.Add(Me.Button60)
        Me.GroupBox1.Controls.Add(Me.Button59)
        Me.GroupBox1.Controls.Add(Me.Button58)
        Me.GroupBox1.Controls.Add(Me.Button57)
        Me.GroupBox1.Controls.Add(Me.Button56)
        Me.GroupBox1.Controls.Add(Me.Button55)
        Me.GroupBox1.Controls.Add(Me.Button54)
        Me.GroupBox1.Controls.Add(Me.Button53)
        Me.GroupBox1.Controls.Add(Me.Button52)
        Me.GroupBox1.Controls.Add(Me.Button51)
        Me.GroupBox1.Controls.Add(Me.Button50)
        Me.GroupBox1.Controls.Add(Me.Button49)
        Me.GroupBox1.Controls.Add(Me.Button48)
        Me.GroupBox1.Controls.Add(Me.Button47)
        Me.GroupBox1.Controls.Add(Me.Button46)
        Me.GroupBox1.Controls.Add(Me.Button45)
        Me.GroupBox1.Controls.Add(Me.Button44)
        Me.GroupBox1.Controls.Add(Me.Button43)
        Me.GroupBox1.Controls.Add(Me.Button42)
        Me.GroupBox1.Controls.Add(Me.Button41)
        Me.GroupBox1.Controls.Add(Me.Button40)
        Me.GroupBox1.Controls.Add(Me.Button39)
        Me.GroupBox1.Controls.Add(Me.Button38)
        Me.GroupBox1.Controls.Add(Me.Button37)
        Me.GroupBox1.Controls.Add(Me.Button36)
        Me.GroupBox1.Controls.Add(Me.Button35)
        Me.GroupBox1.Controls.Add(Me.Button34)
        Me.GroupBox1.Controls.Add(Me.Button33)
        Me.GroupBox1.Controls.Add(Me.Button32)
        Me.GroupBox1.Controls.Add(Me.Button31)
        Me.GroupBox1.Controls.Add(Me.Button30)
        Me.GroupBox1.Controls.Add(Me.Button29)
        Me.GroupBox1.Controls.Add(Me.Button28)
        Me.GroupBox1.Controls.Add(Me.Button27)
        Me.GroupBox1.Controls.Add(Me.Button26)
        Me.GroupBox1.Controls.Add(Me.Button25)
        Me.GroupBox1.Controls.Add(Me.Button24)
        Me.GroupBox1.Controls.Add(Me.Button23)
        Me.GroupBox1.Controls.Add(Me.Button22)
        Me.GroupBox1.Controls.Add(Me.Button21)
        Me.GroupBox1.Controls.Add(Me.Button20)
        Me.GroupBox1.Controls.Add(Me.Button19)
        Me.GroupBox1.Controls.Add(Me.Button18)
        Me.GroupBox1.Controls.Add(Me.Button17)
        Me.GroupBox1.Controls.Add(Me.Button16)
        Me.GroupBox1.Controls.Add(Me.Button15)
        Me.GroupBox1.Controls.Add(Me.Button14)
        Me.GroupBox1.Controls.Add(Me.Button13)
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Controls.Add(Me.Button10)
        Me.GroupBox1.Controls.Add(Me.Button67)
        Me.GroupBox1.Controls.Add(Me.Button68)
        Me.GroupBox1.Controls.Add(Me.Button69)
        Me.GroupBox1.Controls.Add(Me.Button70)
        Me.GroupBox1.Controls.Add(Me.Button71)
        Me.GroupBox1.Controls.Add(Me.Button72)
        Me.GroupBox1.Controls.Add(Me.Button73)
        Me.GroupBox1.Controls.Add(Me.Button74)
        Me.GroupBox1.Controls.Add(Me.Button75)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(30, 32)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(1038, 506)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(749, 24)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(162, 25)
        Me.Label9.TabIndex = 186
        Me.Label9.Text = "New Testament"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Brown
        Me.Label4.Location = New System.Drawing.Point(289, 24)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(154, 25)
        Me.Label4.TabIndex = 185
        Me.Label4.Text = "Old Testament"
        '
        'Button66
        '
        Me.Button66.AutoSize = True
        Me.Button66.BackColor = System.Drawing.Color.LightBlue
        Me.Button66.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button66.ForeColor = System.Drawing.Color.Blue
        Me.Button66.Location = New System.Drawing.Point(849, 442)
        Me.Button66.Margin = New System.Windows.Forms.Padding(2)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(155, 35)
        Me.Button66.TabIndex = 132
        Me.Button66.Text = "REVelation"
        Me.ToolTip149.SetToolTip(Me.Button66, "REV")
        Me.Button66.UseVisualStyleBackColor = True
        '
        'Button65
        '
        Me.Button65.BackColor = System.Drawing.Color.LightBlue
        Me.Button65.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button65.ForeColor = System.Drawing.Color.Blue
        Me.Button65.Location = New System.Drawing.Point(849, 402)
        Me.Button65.Margin = New System.Windows.Forms.Padding(2)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(155, 35)
        Me.Button65.TabIndex = 131
        Me.Button65.Text = "JUDe"
        Me.ToolTip148.SetToolTip(Me.Button65, "JUD")
        Me.Button65.UseVisualStyleBackColor = True
        '
        'Button64
        '
        Me.Button64.BackColor = System.Drawing.Color.LightBlue
        Me.Button64.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button64.ForeColor = System.Drawing.Color.Blue
        Me.Button64.Location = New System.Drawing.Point(849, 364)
        Me.Button64.Margin = New System.Windows.Forms.Padding(2)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(155, 35)
        Me.Button64.TabIndex = 130
        Me.Button64.Text = "3JohN"
        Me.ToolTip147.SetToolTip(Me.Button64, "3JN")
        Me.Button64.UseVisualStyleBackColor = True
        '
        'Button63
        '
        Me.Button63.BackColor = System.Drawing.Color.LightBlue
        Me.Button63.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button63.ForeColor = System.Drawing.Color.Blue
        Me.Button63.Location = New System.Drawing.Point(849, 325)
        Me.Button63.Margin = New System.Windows.Forms.Padding(2)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(155, 35)
        Me.Button63.TabIndex = 129
        Me.Button63.Text = "2JohN"
        Me.ToolTip146.SetToolTip(Me.Button63, "2JN")
        Me.Button63.UseVisualStyleBackColor = True
        '
        'Button62
        '
        Me.Button62.BackColor = System.Drawing.Color.LightBlue
        Me.Button62.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button62.ForeColor = System.Drawing.Color.Blue
        Me.Button62.Location = New System.Drawing.Point(849, 285)
        Me.Button62.Margin = New System.Windows.Forms.Padding(2)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(155, 35)
        Me.Button62.TabIndex = 128
        Me.Button62.Text = "1JohN"
        Me.ToolTip145.SetToolTip(Me.Button62, "1JN")
        Me.Button62.UseVisualStyleBackColor = True
        '
        'Button61
        '
        Me.Button61.BackColor = System.Drawing.Color.LightBlue
        Me.Button61.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button61.ForeColor = System.Drawing.Color.Blue
        Me.Button61.Location = New System.Drawing.Point(849, 246)
        Me.Button61.Margin = New System.Windows.Forms.Padding(2)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(155, 35)
        Me.Button61.TabIndex = 127
        Me.Button61.Text = "2PEter"
        Me.ToolTip144.SetToolTip(Me.Button61, "2PE")
        Me.Button61.UseVisualStyleBackColor = True
        '
        'Button60
        '
        Me.Button60.BackColor = System.Drawing.Color.LightBlue
        Me.Button60.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button60.ForeColor = System.Drawing.Color.Blue
        Me.Button60.Location = New System.Drawing.Point(849, 208)
        Me.Button60.Margin = New System.Windows.Forms.Padding(2)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(155, 35)
        Me.Button60.TabIndex = 126
        Me.Button60.Text = "1PEter"
        Me.ToolTip143.SetToolTip(Me.Button60, "1PE")
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Button59
        '
        Me.Button59.BackColor = System.Drawing.Color.LightBlue
        Me.Button59.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button59.ForeColor = System.Drawing.Color.Blue
        Me.Button59.Location = New System.Drawing.Point(849, 168)
        Me.Button59.Margin = New System.Windows.Forms.Padding(2)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(155, 35)
        Me.Button59.TabIndex = 125
        Me.Button59.Text = "JAMes"
        Me.ToolTip142.SetToolTip(Me.Button59, "JAM")
        Me.Button59.UseVisualStyleBackColor = True
        '
        'Button58
        '
        Me.Button58.BackColor = System.Drawing.Color.LightBlue
        Me.Button58.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button58.ForeColor = System.Drawing.Color.Blue
        Me.Button58.Location = New System.Drawing.Point(849, 130)
        Me.Button58.Margin = New System.Windows.Forms.Padding(2)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(155, 35)
        Me.Button58.TabIndex = 124
        Me.Button58.Text = "HEBrew"
        Me.ToolTip141.SetToolTip(Me.Button58, "HEB")
        Me.Button58.UseVisualStyleBackColor = True
        '
        'Button57
        '
        Me.Button57.BackColor = System.Drawing.Color.LightBlue
        Me.Button57.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button57.ForeColor = System.Drawing.Color.Blue
        Me.Button57.Location = New System.Drawing.Point(849, 91)
        Me.Button57.Margin = New System.Windows.Forms.Padding(2)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(155, 35)
        Me.Button57.TabIndex = 123
        Me.Button57.Text = "PHileMon"
        Me.ToolTip140.SetToolTip(Me.Button57, "PHM")
        Me.Button57.UseVisualStyleBackColor = True
        '
        'Button56
        '
        Me.Button56.BackColor = System.Drawing.Color.LightBlue
        Me.Button56.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button56.ForeColor = System.Drawing.Color.Blue
        Me.Button56.Location = New System.Drawing.Point(849, 52)
        Me.Button56.Margin = New System.Windows.Forms.Padding(2)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(155, 35)
        Me.Button56.TabIndex = 122
        Me.Button56.Text = "TITus"
        Me.ToolTip139.SetToolTip(Me.Button56, "TIT")
        Me.Button56.UseVisualStyleBackColor = True
        '
        'Button55
        '
        Me.Button55.BackColor = System.Drawing.Color.LightBlue
        Me.Button55.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button55.ForeColor = System.Drawing.Color.Blue
        Me.Button55.Location = New System.Drawing.Point(688, 444)
        Me.Button55.Margin = New System.Windows.Forms.Padding(2)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(155, 35)
        Me.Button55.TabIndex = 121
        Me.Button55.Text = "2TImothy"
        Me.ToolTip138.SetToolTip(Me.Button55, "2TM")
        Me.Button55.UseVisualStyleBackColor = True
        '
        'Button54
        '
        Me.Button54.BackColor = System.Drawing.Color.LightBlue
        Me.Button54.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button54.ForeColor = System.Drawing.Color.Blue
        Me.Button54.Location = New System.Drawing.Point(688, 404)
        Me.Button54.Margin = New System.Windows.Forms.Padding(2)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(155, 35)
        Me.Button54.TabIndex = 120
        Me.Button54.Text = "1TImothy"
        Me.ToolTip137.SetToolTip(Me.Button54, "1TM")
        Me.Button54.UseVisualStyleBackColor = True
        '
        'Button53
        '
        Me.Button53.BackColor = System.Drawing.Color.LightBlue
        Me.Button53.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button53.ForeColor = System.Drawing.Color.Blue
        Me.Button53.Location = New System.Drawing.Point(688, 364)
        Me.Button53.Margin = New System.Windows.Forms.Padding(2)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(155, 35)
        Me.Button53.TabIndex = 119
        Me.Button53.Text = "2THessalonians"
        Me.ToolTip136.SetToolTip(Me.Button53, "2TH")
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Button52
        '
        Me.Button52.BackColor = System.Drawing.Color.LightBlue
        Me.Button52.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button52.ForeColor = System.Drawing.Color.Blue
        Me.Button52.Location = New System.Drawing.Point(688, 325)
        Me.Button52.Margin = New System.Windows.Forms.Padding(2)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(155, 35)
        Me.Button52.TabIndex = 118
        Me.Button52.Text = "1THessalonians"
        Me.ToolTip135.SetToolTip(Me.Button52, "1TH")
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.BackColor = System.Drawing.Color.LightBlue
        Me.Button51.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button51.FlatAppearance.BorderSize = 2
        Me.Button51.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button51.ForeColor = System.Drawing.Color.Blue
        Me.Button51.Location = New System.Drawing.Point(688, 286)
        Me.Button51.Margin = New System.Windows.Forms.Padding(2)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(155, 35)
        Me.Button51.TabIndex = 117
        Me.Button51.Text = "COLosians"
        Me.ToolTip134.SetToolTip(Me.Button51, "COL")
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.BackColor = System.Drawing.Color.LightBlue
        Me.Button50.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button50.ForeColor = System.Drawing.Color.Blue
        Me.Button50.Location = New System.Drawing.Point(688, 248)
        Me.Button50.Margin = New System.Windows.Forms.Padding(2)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(155, 35)
        Me.Button50.TabIndex = 116
        Me.Button50.Text = "PHiliPpians"
        Me.ToolTip133.SetToolTip(Me.Button50, "PHP")
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.BackColor = System.Drawing.Color.LightBlue
        Me.Button49.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button49.ForeColor = System.Drawing.Color.Blue
        Me.Button49.Location = New System.Drawing.Point(688, 208)
        Me.Button49.Margin = New System.Windows.Forms.Padding(2)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(155, 35)
        Me.Button49.TabIndex = 115
        Me.Button49.Text = "EPHesians"
        Me.ToolTip132.SetToolTip(Me.Button49, "EPH")
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.BackColor = System.Drawing.Color.LightBlue
        Me.Button48.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button48.ForeColor = System.Drawing.Color.Blue
        Me.Button48.Location = New System.Drawing.Point(688, 169)
        Me.Button48.Margin = New System.Windows.Forms.Padding(2)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(155, 35)
        Me.Button48.TabIndex = 114
        Me.Button48.Text = "GALatians"
        Me.ToolTip131.SetToolTip(Me.Button48, "GAL")
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.BackColor = System.Drawing.Color.LightBlue
        Me.Button47.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button47.ForeColor = System.Drawing.Color.Blue
        Me.Button47.Location = New System.Drawing.Point(688, 131)
        Me.Button47.Margin = New System.Windows.Forms.Padding(2)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(155, 35)
        Me.Button47.TabIndex = 113
        Me.Button47.Text = "2COrinthians"
        Me.ToolTip130.SetToolTip(Me.Button47, "2CO")
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.BackColor = System.Drawing.Color.LightBlue
        Me.Button46.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button46.ForeColor = System.Drawing.Color.Blue
        Me.Button46.Location = New System.Drawing.Point(688, 92)
        Me.Button46.Margin = New System.Windows.Forms.Padding(2)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(155, 35)
        Me.Button46.TabIndex = 112
        Me.Button46.Text = "1COrinthians"
        Me.ToolTip129.SetToolTip(Me.Button46, "1CO")
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.BackColor = System.Drawing.Color.LightBlue
        Me.Button45.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button45.ForeColor = System.Drawing.Color.Blue
        Me.Button45.Location = New System.Drawing.Point(688, 54)
        Me.Button45.Margin = New System.Windows.Forms.Padding(2)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(155, 35)
        Me.Button45.TabIndex = 111
        Me.Button45.Text = "ROMans"
        Me.ToolTip128.SetToolTip(Me.Button45, "ROM")
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button44.ForeColor = System.Drawing.Color.Blue
        Me.Button44.Location = New System.Drawing.Point(528, 444)
        Me.Button44.Margin = New System.Windows.Forms.Padding(2)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(155, 35)
        Me.Button44.TabIndex = 110
        Me.Button44.Text = "ACTs"
        Me.ToolTip127.SetToolTip(Me.Button44, "ACT")
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button43.ForeColor = System.Drawing.Color.Blue
        Me.Button43.Location = New System.Drawing.Point(528, 404)
        Me.Button43.Margin = New System.Windows.Forms.Padding(2)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(155, 35)
        Me.Button43.TabIndex = 109
        Me.Button43.Text = "JOHn"
        Me.ToolTip126.SetToolTip(Me.Button43, "JOH")
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button42.ForeColor = System.Drawing.Color.Blue
        Me.Button42.Location = New System.Drawing.Point(528, 364)
        Me.Button42.Margin = New System.Windows.Forms.Padding(2)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(155, 35)
        Me.Button42.TabIndex = 108
        Me.Button42.Text = "LUKe"
        Me.ToolTip125.SetToolTip(Me.Button42, "LUK")
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button41.ForeColor = System.Drawing.Color.Blue
        Me.Button41.Location = New System.Drawing.Point(528, 325)
        Me.Button41.Margin = New System.Windows.Forms.Padding(2)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(155, 35)
        Me.Button41.TabIndex = 107
        Me.Button41.Text = "MARk"
        Me.ToolTip124.SetToolTip(Me.Button41, "MAR")
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button40.ForeColor = System.Drawing.Color.Blue
        Me.Button40.Location = New System.Drawing.Point(528, 286)
        Me.Button40.Margin = New System.Windows.Forms.Padding(2)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(155, 35)
        Me.Button40.TabIndex = 106
        Me.Button40.Text = "MATthew"
        Me.ToolTip123.SetToolTip(Me.Button40, "MAT")
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.ForeColor = System.Drawing.Color.Brown
        Me.Button39.Location = New System.Drawing.Point(528, 170)
        Me.Button39.Margin = New System.Windows.Forms.Padding(2)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(155, 35)
        Me.Button39.TabIndex = 105
        Me.Button39.Text = "HAGgai"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.ForeColor = System.Drawing.Color.Brown
        Me.Button38.Location = New System.Drawing.Point(205, 172)
        Me.Button38.Margin = New System.Windows.Forms.Padding(2)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(155, 35)
        Me.Button38.TabIndex = 104
        Me.Button38.Text = "EZRa"
        Me.ToolTip100.SetToolTip(Me.Button38, "EZR")
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.ForeColor = System.Drawing.Color.Brown
        Me.Button37.Location = New System.Drawing.Point(528, 248)
        Me.Button37.Margin = New System.Windows.Forms.Padding(2)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(155, 35)
        Me.Button37.TabIndex = 103
        Me.Button37.Text = "MALachi"
        Me.ToolTip122.SetToolTip(Me.Button37, "MAL")
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.ForeColor = System.Drawing.Color.Brown
        Me.Button36.Location = New System.Drawing.Point(528, 208)
        Me.Button36.Margin = New System.Windows.Forms.Padding(2)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(155, 35)
        Me.Button36.TabIndex = 102
        Me.Button36.Text = "ZEChariah"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.ForeColor = System.Drawing.Color.Brown
        Me.Button35.Location = New System.Drawing.Point(528, 132)
        Me.Button35.Margin = New System.Windows.Forms.Padding(2)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(155, 35)
        Me.Button35.TabIndex = 101
        Me.Button35.Text = "ZEPhaniah"
        Me.ToolTip121.SetToolTip(Me.Button35, "ZEP")
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.ForeColor = System.Drawing.Color.Brown
        Me.Button34.Location = New System.Drawing.Point(528, 94)
        Me.Button34.Margin = New System.Windows.Forms.Padding(2)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(155, 35)
        Me.Button34.TabIndex = 100
        Me.Button34.Text = "HABakkuk"
        Me.ToolTip120.SetToolTip(Me.Button34, "HAB")
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.ForeColor = System.Drawing.Color.Brown
        Me.Button33.Location = New System.Drawing.Point(366, 402)
        Me.Button33.Margin = New System.Windows.Forms.Padding(2)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(155, 35)
        Me.Button33.TabIndex = 99
        Me.Button33.Text = "JONah"
        Me.ToolTip117.SetToolTip(Me.Button33, "JON")
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.ForeColor = System.Drawing.Color.Brown
        Me.Button32.Location = New System.Drawing.Point(366, 364)
        Me.Button32.Margin = New System.Windows.Forms.Padding(2)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(155, 35)
        Me.Button32.TabIndex = 98
        Me.Button32.Text = "OBAdiah"
        Me.ToolTip116.SetToolTip(Me.Button32, "OBE")
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.ForeColor = System.Drawing.Color.Brown
        Me.Button31.Location = New System.Drawing.Point(528, 54)
        Me.Button31.Margin = New System.Windows.Forms.Padding(2)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(155, 35)
        Me.Button31.TabIndex = 97
        Me.Button31.Text = "NAHum"
        Me.ToolTip119.SetToolTip(Me.Button31, "NAH")
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.ForeColor = System.Drawing.Color.Brown
        Me.Button30.Location = New System.Drawing.Point(366, 442)
        Me.Button30.Margin = New System.Windows.Forms.Padding(2)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(155, 35)
        Me.Button30.TabIndex = 96
        Me.Button30.Text = "MICah"
        Me.ToolTip118.SetToolTip(Me.Button30, "MIC")
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.ForeColor = System.Drawing.Color.Brown
        Me.Button29.Location = New System.Drawing.Point(366, 288)
        Me.Button29.Margin = New System.Windows.Forms.Padding(2)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(155, 35)
        Me.Button29.TabIndex = 95
        Me.Button29.Text = "JOEl"
        Me.ToolTip114.SetToolTip(Me.Button29, "JOE")
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.ForeColor = System.Drawing.Color.Brown
        Me.Button28.Location = New System.Drawing.Point(366, 325)
        Me.Button28.Margin = New System.Windows.Forms.Padding(2)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(155, 35)
        Me.Button28.TabIndex = 94
        Me.Button28.Text = "AMOs"
        Me.ToolTip109.SetToolTip(Me.Button28, "AMO")
        Me.ToolTip115.SetToolTip(Me.Button28, "AMO")
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.ForeColor = System.Drawing.Color.Brown
        Me.Button27.Location = New System.Drawing.Point(366, 249)
        Me.Button27.Margin = New System.Windows.Forms.Padding(2)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(155, 35)
        Me.Button27.TabIndex = 93
        Me.Button27.Text = "HOSea"
        Me.ToolTip113.SetToolTip(Me.Button27, "HOS")
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.ForeColor = System.Drawing.Color.Brown
        Me.Button26.Location = New System.Drawing.Point(366, 209)
        Me.Button26.Margin = New System.Windows.Forms.Padding(2)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(155, 35)
        Me.Button26.TabIndex = 92
        Me.Button26.Text = "DANiel"
        Me.ToolTip112.SetToolTip(Me.Button26, "DAN")
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.ForeColor = System.Drawing.Color.Brown
        Me.Button25.Location = New System.Drawing.Point(366, 170)
        Me.Button25.Margin = New System.Windows.Forms.Padding(2)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(155, 35)
        Me.Button25.TabIndex = 91
        Me.Button25.Text = "EZEkiel"
        Me.ToolTip111.SetToolTip(Me.Button25, "EZE")
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.ForeColor = System.Drawing.Color.Brown
        Me.Button24.Location = New System.Drawing.Point(366, 132)
        Me.Button24.Margin = New System.Windows.Forms.Padding(2)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(155, 35)
        Me.Button24.TabIndex = 90
        Me.Button24.Text = "LAMinations"
        Me.ToolTip110.SetToolTip(Me.Button24, "LAM")
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.ForeColor = System.Drawing.Color.Brown
        Me.Button23.Location = New System.Drawing.Point(366, 94)
        Me.Button23.Margin = New System.Windows.Forms.Padding(2)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(155, 35)
        Me.Button23.TabIndex = 89
        Me.Button23.Text = "JERemiah"
        Me.ToolTip109.SetToolTip(Me.Button23, "JER")
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.ForeColor = System.Drawing.Color.Brown
        Me.Button22.Location = New System.Drawing.Point(366, 55)
        Me.Button22.Margin = New System.Windows.Forms.Padding(2)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(155, 35)
        Me.Button22.TabIndex = 88
        Me.Button22.Text = "ISAiah"
        Me.ToolTip108.SetToolTip(Me.Button22, "ISA")
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.ForeColor = System.Drawing.Color.Brown
        Me.Button21.Location = New System.Drawing.Point(205, 442)
        Me.Button21.Margin = New System.Windows.Forms.Padding(2)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(155, 35)
        Me.Button21.TabIndex = 87
        Me.Button21.Text = "SOngSolomon"
        Me.ToolTip107.SetToolTip(Me.Button21, "SOS")
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.ForeColor = System.Drawing.Color.Brown
        Me.Button20.Location = New System.Drawing.Point(205, 402)
        Me.Button20.Margin = New System.Windows.Forms.Padding(2)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(155, 35)
        Me.Button20.TabIndex = 86
        Me.Button20.Text = "ECClesiastes"
        Me.ToolTip106.SetToolTip(Me.Button20, "ECC")
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.ForeColor = System.Drawing.Color.Brown
        Me.Button19.Location = New System.Drawing.Point(205, 132)
        Me.Button19.Margin = New System.Windows.Forms.Padding(2)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(155, 35)
        Me.Button19.TabIndex = 85
        Me.Button19.Text = "2CHronicles"
        Me.ToolTip99.SetToolTip(Me.Button19, "2CH")
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.ForeColor = System.Drawing.Color.Brown
        Me.Button18.Location = New System.Drawing.Point(205, 94)
        Me.Button18.Margin = New System.Windows.Forms.Padding(2)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(155, 35)
        Me.Button18.TabIndex = 84
        Me.Button18.Text = "1CHronicles"
        Me.ToolTip98.SetToolTip(Me.Button18, "1CH")
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.ForeColor = System.Drawing.Color.Brown
        Me.Button17.Location = New System.Drawing.Point(205, 55)
        Me.Button17.Margin = New System.Windows.Forms.Padding(2)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(155, 35)
        Me.Button17.TabIndex = 83
        Me.Button17.Text = "2KIngs"
        Me.ToolTip97.SetToolTip(Me.Button17, "2KI")
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.ForeColor = System.Drawing.Color.Brown
        Me.Button16.Location = New System.Drawing.Point(44, 442)
        Me.Button16.Margin = New System.Windows.Forms.Padding(2)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(155, 35)
        Me.Button16.TabIndex = 82
        Me.Button16.Text = "1KIngs"
        Me.ToolTip96.SetToolTip(Me.Button16, "1KI")
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.ForeColor = System.Drawing.Color.Brown
        Me.Button15.Location = New System.Drawing.Point(44, 402)
        Me.Button15.Margin = New System.Windows.Forms.Padding(2)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(155, 35)
        Me.Button15.TabIndex = 81
        Me.Button15.Text = "2SAmuel"
        Me.ToolTip95.SetToolTip(Me.Button15, "2SA")
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.ForeColor = System.Drawing.Color.Brown
        Me.Button14.Location = New System.Drawing.Point(44, 364)
        Me.Button14.Margin = New System.Windows.Forms.Padding(2)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(155, 35)
        Me.Button14.TabIndex = 80
        Me.Button14.Text = "1SAmuel"
        Me.ToolTip109.SetToolTip(Me.Button14, "1SA")
        Me.ToolTip94.SetToolTip(Me.Button14, "1SA")
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.ForeColor = System.Drawing.Color.Brown
        Me.Button13.Location = New System.Drawing.Point(205, 362)
        Me.Button13.Margin = New System.Windows.Forms.Padding(2)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(155, 35)
        Me.Button13.TabIndex = 79
        Me.Button13.Text = "PROverbs"
        Me.ToolTip105.SetToolTip(Me.Button13, "PRO")
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.ForeColor = System.Drawing.Color.Brown
        Me.Button12.Location = New System.Drawing.Point(205, 325)
        Me.Button12.Margin = New System.Windows.Forms.Padding(2)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(155, 35)
        Me.Button12.TabIndex = 78
        Me.Button12.Text = "PSAlms"
        Me.ToolTip104.SetToolTip(Me.Button12, "PSA")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.ForeColor = System.Drawing.Color.Brown
        Me.Button11.Location = New System.Drawing.Point(205, 288)
        Me.Button11.Margin = New System.Windows.Forms.Padding(2)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(155, 35)
        Me.Button11.TabIndex = 77
        Me.Button11.Text = "JOB"
        Me.ToolTip103.SetToolTip(Me.Button11, "JOB")
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.ForeColor = System.Drawing.Color.Brown
        Me.Button10.Location = New System.Drawing.Point(205, 209)
        Me.Button10.Margin = New System.Windows.Forms.Padding(2)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(155, 35)
        Me.Button10.TabIndex = 76
        Me.Button10.Text = "NEHemiah"
        Me.ToolTip101.SetToolTip(Me.Button10, "NEH")
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button67
        '
        Me.Button67.ForeColor = System.Drawing.Color.Brown
        Me.Button67.Location = New System.Drawing.Point(205, 249)
        Me.Button67.Margin = New System.Windows.Forms.Padding(2)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(155, 35)
        Me.Button67.TabIndex = 75
        Me.Button67.Text = "ESTher"
        Me.ToolTip102.SetToolTip(Me.Button67, "EST")
        Me.Button67.UseVisualStyleBackColor = True
        '
        'Button68
        '
        Me.Button68.ForeColor = System.Drawing.Color.Brown
        Me.Button68.Location = New System.Drawing.Point(44, 325)
        Me.Button68.Margin = New System.Windows.Forms.Padding(2)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(155, 35)
        Me.Button68.TabIndex = 74
        Me.Button68.Text = "RuTH"
        Me.ToolTip93.SetToolTip(Me.Button68, "RTH")
        Me.Button68.UseVisualStyleBackColor = True
        '
        'Button69
        '
        Me.Button69.ForeColor = System.Drawing.Color.Brown
        Me.Button69.Location = New System.Drawing.Point(44, 288)
        Me.Button69.Margin = New System.Windows.Forms.Padding(2)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(155, 35)
        Me.Button69.TabIndex = 73
        Me.Button69.Text = "JuDGes"
        Me.ToolTip92.SetToolTip(Me.Button69, "JDG")
        Me.Button69.UseVisualStyleBackColor = True
        '
        'Button70
        '
        Me.Button70.ForeColor = System.Drawing.Color.Brown
        Me.Button70.Location = New System.Drawing.Point(44, 249)
        Me.Button70.Margin = New System.Windows.Forms.Padding(2)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(155, 35)
        Me.Button70.TabIndex = 72
        Me.Button70.Text = "JOShua"
        Me.ToolTip91.SetToolTip(Me.Button70, "JOS")
        Me.Button70.UseVisualStyleBackColor = True
        '
        'Button71
        '
        Me.Button71.ForeColor = System.Drawing.Color.Brown
        Me.Button71.Location = New System.Drawing.Point(44, 210)
        Me.Button71.Margin = New System.Windows.Forms.Padding(2)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(155, 35)
        Me.Button71.TabIndex = 71
        Me.Button71.TabStop = False
        Me.Button71.Text = "DEUteronomy"
        Me.ToolTip90.SetToolTip(Me.Button71, "DEU")
        Me.Button71.UseVisualStyleBackColor = True
        '
        'Button72
        '
        Me.Button72.ForeColor = System.Drawing.Color.Brown
        Me.Button72.Location = New System.Drawing.Point(44, 172)
        Me.Button72.Margin = New System.Windows.Forms.Padding(2)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(155, 35)
        Me.Button72.TabIndex = 70
        Me.Button72.TabStop = False
        Me.Button72.Text = "NUMbers"
        Me.ToolTip89.SetToolTip(Me.Button72, "NUM")
        Me.Button72.UseVisualStyleBackColor = True
        '
        'Button73
        '
        Me.Button73.ForeColor = System.Drawing.Color.Brown
        Me.Button73.Location = New System.Drawing.Point(44, 133)
        Me.Button73.Margin = New System.Windows.Forms.Padding(2)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(155, 35)
        Me.Button73.TabIndex = 69
        Me.Button73.TabStop = False
        Me.Button73.Text = "LEViticus"
        Me.ToolTip88.SetToolTip(Me.Button73, "LEV")
        Me.Button73.UseVisualStyleBackColor = True
        '
        'Button74
        '
        Me.Button74.ForeColor = System.Drawing.Color.Brown
        Me.Button74.Location = New System.Drawing.Point(44, 94)
        Me.Button74.Margin = New System.Windows.Forms.Padding(2)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(155, 35)
        Me.Button74.TabIndex = 68
        Me.Button74.TabStop = False
        Me.Button74.Text = "EXOdus"
        Me.ToolTip87.SetToolTip(Me.Button74, "EXO")
        Me.Button74.UseVisualStyleBackColor = True
        '
        'Button75
        '
        Me.Button75.AutoSize = True
        Me.Button75.ForeColor = System.Drawing.Color.Brown
        Me.Button75.Location = New System.Drawing.Point(44, 55)
        Me.Button75.Margin = New System.Windows.Forms.Padding(2)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(155, 35)
        Me.Button75.TabIndex = 67
        Me.Button75.TabStop = False
        Me.Button75.Text = "GENesis"
        Me.ToolTip86.SetToolTip(Me.Button75, "GEN")
        Me.Button75.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.GroupBox4.Controls.Add(Me.VersionBuild)
        Me.GroupBox4.Controls.Add(Me.CheckBox1)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Button172)
        Me.GroupBox4.Controls.Add(Me.Button171)
        Me.GroupBox4.Controls.Add(Me.ComboBox1)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.TextBox4)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.TextBox3)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(1432, 10)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Size = New System.Drawing.Size(188, 365)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Oat Settings"
        '
        'VersionBuild
        '
        Me.VersionBuild.AutoSize = True
        Me.VersionBuild.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionBuild.Location = New System.Drawing.Point(67, 22)
        Me.VersionBuild.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.VersionBuild.Name = "VersionBuild"
        Me.VersionBuild.Size = New System.Drawing.Size(46, 18)
        Me.VersionBuild.TabIndex = 45
        Me.VersionBuild.Text = "V.R.B"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(18, 131)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(113, 24)
        Me.CheckBox1.TabIndex = 44
        Me.CheckBox1.Text = "Serif Fonts"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(65, 322)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(86, 20)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "NewName"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(65, 303)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 20)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "Current"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(29, 320)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 20)
        Me.Label17.TabIndex = 40
        Me.Label17.Text = "To:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(10, 303)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 20)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "From:"
        '
        'Button172
        '
        Me.Button172.BackColor = System.Drawing.Color.PaleGreen
        Me.Button172.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button172.Location = New System.Drawing.Point(16, 268)
        Me.Button172.Margin = New System.Windows.Forms.Padding(2)
        Me.Button172.Name = "Button172"
        Me.Button172.Size = New System.Drawing.Size(145, 32)
        Me.Button172.TabIndex = 38
        Me.Button172.Text = "RENAME Theme"
        Me.Button172.UseVisualStyleBackColor = False
        '
        'Button171
        '
        Me.Button171.BackColor = System.Drawing.Color.PaleGreen
        Me.Button171.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button171.Location = New System.Drawing.Point(18, 230)
        Me.Button171.Margin = New System.Windows.Forms.Padding(2)
        Me.Button171.Name = "Button171"
        Me.Button171.Size = New System.Drawing.Size(145, 32)
        Me.Button171.TabIndex = 37
        Me.Button171.Text = "ADD New Theme"
        Me.Button171.UseVisualStyleBackColor = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(18, 189)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(145, 28)
        Me.ComboBox1.TabIndex = 38
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(5, 22)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 18)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "Version:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 166)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 20)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "Index Folder:"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(120, 97)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(43, 27)
        Me.TextBox4.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 89)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 20)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Note-Hits"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 108)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 20)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Font Size:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 65)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 20)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Font Size:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(121, 62)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(43, 27)
        Me.TextBox3.TabIndex = 0
        '
        'RTF1
        '
        Me.RTF1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.RTF1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RTF1.Font = New System.Drawing.Font("Lucida Sans Unicode", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTF1.Location = New System.Drawing.Point(1200, 139)
        Me.RTF1.Margin = New System.Windows.Forms.Padding(15)
        Me.RTF1.Name = "RTF1"
        Me.RTF1.ReadOnly = True
        Me.RTF1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RTF1.Size = New System.Drawing.Size(212, 43)
        Me.RTF1.TabIndex = 16
        Me.RTF1.TabStop = False
        Me.RTF1.Text = ""
        '
        'Button76
        '
        Me.Button76.BackColor = System.Drawing.Color.LightCyan
        Me.Button76.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button76.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button76.Location = New System.Drawing.Point(1119, 568)
        Me.Button76.Margin = New System.Windows.Forms.Padding(2)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(66, 28)
        Me.Button76.TabIndex = 17
        Me.Button76.Text = "SAVE"
        Me.Button76.UseVisualStyleBackColor = False
        '
        'RTF3
        '
        Me.RTF3.BackColor = System.Drawing.Color.LightCyan
        Me.RTF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTF3.Location = New System.Drawing.Point(1268, 189)
        Me.RTF3.Margin = New System.Windows.Forms.Padding(2)
        Me.RTF3.Name = "RTF3"
        Me.RTF3.Size = New System.Drawing.Size(73, 106)
        Me.RTF3.TabIndex = 18
        Me.RTF3.Text = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GroupBox3.Controls.Add(Me.Button91)
        Me.GroupBox3.Controls.Add(Me.Button165)
        Me.GroupBox3.Controls.Add(Me.Button175)
        Me.GroupBox3.Controls.Add(Me.Button78)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Button87)
        Me.GroupBox3.Controls.Add(Me.Button85)
        Me.GroupBox3.Controls.Add(Me.Button86)
        Me.GroupBox3.Controls.Add(Me.Button84)
        Me.GroupBox3.Controls.Add(Me.Button83)
        Me.GroupBox3.Controls.Add(Me.Button82)
        Me.GroupBox3.Controls.Add(Me.Button81)
        Me.GroupBox3.Controls.Add(Me.Button80)
        Me.GroupBox3.Controls.Add(Me.Button79)
        Me.GroupBox3.Controls.Add(Me.Button88)
        Me.GroupBox3.Controls.Add(Me.Button89)
        Me.GroupBox3.Controls.Add(Me.Button90)
        Me.GroupBox3.Controls.Add(Me.Button92)
        Me.GroupBox3.Controls.Add(Me.Button93)
        Me.GroupBox3.Controls.Add(Me.Button94)
        Me.GroupBox3.Controls.Add(Me.Button95)
        Me.GroupBox3.Controls.Add(Me.Button96)
        Me.GroupBox3.Controls.Add(Me.Button97)
        Me.GroupBox3.Controls.Add(Me.Button98)
        Me.GroupBox3.Controls.Add(Me.Button99)
        Me.GroupBox3.Controls.Add(Me.Button100)
        Me.GroupBox3.Controls.Add(Me.Button101)
        Me.GroupBox3.Controls.Add(Me.Button102)
        Me.GroupBox3.Controls.Add(Me.Button103)
        Me.GroupBox3.Controls.Add(Me.Button104)
        Me.GroupBox3.Controls.Add(Me.Button105)
        Me.GroupBox3.Controls.Add(Me.Button106)
        Me.GroupBox3.Controls.Add(Me.Button107)
        Me.GroupBox3.Controls.Add(Me.Button108)
        Me.GroupBox3.Controls.Add(Me.Button109)
        Me.GroupBox3.Controls.Add(Me.Button110)
        Me.GroupBox3.Controls.Add(Me.Button111)
        Me.GroupBox3.Controls.Add(Me.Button112)
        Me.GroupBox3.Controls.Add(Me.Button113)
        Me.GroupBox3.Controls.Add(Me.Button114)
        Me.GroupBox3.Controls.Add(Me.Button115)
        Me.GroupBox3.Controls.Add(Me.Button116)
        Me.GroupBox3.Controls.Add(Me.Button117)
        Me.GroupBox3.Controls.Add(Me.Button118)
        Me.GroupBox3.Controls.Add(Me.Button119)
        Me.GroupBox3.Controls.Add(Me.Button120)
        Me.GroupBox3.Controls.Add(Me.Button121)
        Me.GroupBox3.Controls.Add(Me.Button122)
        Me.GroupBox3.Controls.Add(Me.Button123)
        Me.GroupBox3.Controls.Add(Me.Button124)
        Me.GroupBox3.Controls.Add(Me.Button125)
        Me.GroupBox3.Controls.Add(Me.Button126)
        Me.GroupBox3.Controls.Add(Me.Button127)
        Me.GroupBox3.Controls.Add(Me.Button128)
        Me.GroupBox3.Controls.Add(Me.Button129)
        Me.GroupBox3.Controls.Add(Me.Button130)
        Me.GroupBox3.Controls.Add(Me.Button131)
        Me.GroupBox3.Controls.Add(Me.Button132)
        Me.GroupBox3.Controls.Add(Me.Button133)
        Me.GroupBox3.Controls.Add(Me.Button134)
        Me.GroupBox3.Controls.Add(Me.Button135)
        Me.GroupBox3.Controls.Add(Me.Button136)
        Me.GroupBox3.Controls.Add(Me.Button137)
        Me.GroupBox3.Controls.Add(Me.Button138)
        Me.GroupBox3.Controls.Add(Me.Button139)
        Me.GroupBox3.Controls.Add(Me.Button140)
        Me.GroupBox3.Controls.Add(Me.Button141)
        Me.GroupBox3.Controls.Add(Me.Button142)
        Me.GroupBox3.Controls.Add(Me.Button143)
        Me.GroupBox3.Controls.Add(Me.Button144)
        Me.GroupBox3.Controls.Add(Me.Button145)
        Me.GroupBox3.Controls.Add(Me.Button147)
        Me.GroupBox3.Controls.Add(Me.Button148)
        Me.GroupBox3.Controls.Add(Me.Button149)
        Me.GroupBox3.Controls.Add(Me.Button150)
        Me.GroupBox3.Controls.Add(Me.Button151)
        Me.GroupBox3.Controls.Add(Me.Button152)
        Me.GroupBox3.Controls.Add(Me.Button153)
        Me.GroupBox3.Controls.Add(Me.Button154)
        Me.GroupBox3.Controls.Add(Me.Button155)
        Me.GroupBox3.Controls.Add(Me.Button156)
        Me.GroupBox3.Controls.Add(Me.Button157)
        Me.GroupBox3.Controls.Add(Me.Button158)
        Me.GroupBox3.Controls.Add(Me.Button159)
        Me.GroupBox3.Controls.Add(Me.Button160)
        Me.GroupBox3.Controls.Add(Me.Button161)
        Me.GroupBox3.Controls.Add(Me.Button162)
        Me.GroupBox3.Controls.Add(Me.Button163)
        Me.GroupBox3.Controls.Add(Me.Button164)
        Me.GroupBox3.Location = New System.Drawing.Point(31, 189)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(998, 434)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        '
        'Button91
        '
        Me.Button91.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button91.Location = New System.Drawing.Point(27, 85)
        Me.Button91.Name = "Button91"
        Me.Button91.Size = New System.Drawing.Size(109, 31)
        Me.Button91.TabIndex = 191
        Me.Button91.Text = "AM"
        Me.ToolTip85.SetToolTip(Me.Button91, "Appeal to Mothers")
        Me.Button91.UseVisualStyleBackColor = True
        '
        'Button165
        '
        Me.Button165.BackColor = System.Drawing.Color.NavajoWhite
        Me.Button165.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button165.Location = New System.Drawing.Point(269, 382)
        Me.Button165.Margin = New System.Windows.Forms.Padding(2)
        Me.Button165.Name = "Button165"
        Me.Button165.Size = New System.Drawing.Size(109, 30)
        Me.Button165.TabIndex = 193
        Me.Button165.Text = "ManuScript"
        Me.Button165.UseVisualStyleBackColor = False
        '
        'Button175
        '
        Me.Button175.BackColor = System.Drawing.Color.NavajoWhite
        Me.Button175.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button175.Location = New System.Drawing.Point(149, 382)
        Me.Button175.Name = "Button175"
        Me.Button175.Size = New System.Drawing.Size(109, 31)
        Me.Button175.TabIndex = 192
        Me.Button175.Text = "All SOP"
        Me.Button175.UseVisualStyleBackColor = False
        '
        'Button78
        '
        Me.Button78.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button78.Location = New System.Drawing.Point(390, 218)
        Me.Button78.Margin = New System.Windows.Forms.Padding(2)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(109, 30)
        Me.Button78.TabIndex = 189
        Me.Button78.Text = "BA"
        Me.ToolTip77.SetToolTip(Me.Button78, "Banner")
        Me.Button78.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label7.Location = New System.Drawing.Point(281, 26)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 25)
        Me.Label7.TabIndex = 185
        Me.Label7.Text = "Publications"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label8.Location = New System.Drawing.Point(45, 26)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 25)
        Me.Label8.TabIndex = 184
        Me.Label8.Text = "Books"
        '
        'Button87
        '
        Me.Button87.BackColor = System.Drawing.Color.NavajoWhite
        Me.Button87.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button87.Location = New System.Drawing.Point(269, 349)
        Me.Button87.Margin = New System.Windows.Forms.Padding(2)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(109, 30)
        Me.Button87.TabIndex = 183
        Me.Button87.Text = "LeTters"
        Me.Button87.UseVisualStyleBackColor = False
        '
        'Button85
        '
        Me.Button85.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button85.Location = New System.Drawing.Point(879, 382)
        Me.Button85.Margin = New System.Windows.Forms.Padding(2)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(109, 30)
        Me.Button85.TabIndex = 181
        Me.Button85.Text = "WR"
        Me.ToolTip76.SetToolTip(Me.Button85, "Wisconsin Reporter")
        Me.Button85.UseVisualStyleBackColor = True
        '
        'Button86
        '
        Me.Button86.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button86.Location = New System.Drawing.Point(269, 251)
        Me.Button86.Margin = New System.Windows.Forms.Padding(2)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(109, 30)
        Me.Button86.TabIndex = 182
        Me.Button86.Text = "YI"
        Me.ToolTip35.SetToolTip(Me.Button86, "Youth's Instructor")
        Me.Button86.UseVisualStyleBackColor = True
        '
        'Button84
        '
        Me.Button84.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button84.Location = New System.Drawing.Point(879, 283)
        Me.Button84.Margin = New System.Windows.Forms.Padding(2)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(109, 30)
        Me.Button84.TabIndex = 180
        Me.Button84.Text = "WB"
        Me.ToolTip75.SetToolTip(Me.Button84, "Worker's Bulletin")
        Me.Button84.UseVisualStyleBackColor = True
        '
        'Button83
        '
        Me.Button83.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button83.Location = New System.Drawing.Point(879, 349)
        Me.Button83.Margin = New System.Windows.Forms.Padding(2)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(109, 30)
        Me.Button83.TabIndex = 179
        Me.Button83.Text = "WM"
        Me.ToolTip9.SetToolTip(Me.Button83, "West Michigan Herald")
        Me.Button83.UseVisualStyleBackColor = True
        '
        'Button82
        '
        Me.Button82.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button82.Location = New System.Drawing.Point(879, 316)
        Me.Button82.Margin = New System.Windows.Forms.Padding(2)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(109, 30)
        Me.Button82.TabIndex = 178
        Me.Button82.Text = "WI"
        Me.ToolTip8.SetToolTip(Me.Button82, "West Indian Messenger")
        Me.Button82.UseVisualStyleBackColor = True
        '
        'Button81
        '
        Me.Button81.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button81.Location = New System.Drawing.Point(879, 251)
        Me.Button81.Margin = New System.Windows.Forms.Padding(2)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(109, 30)
        Me.Button81.TabIndex = 177
        Me.Button81.Text = "VI"
        Me.ToolTip84.SetToolTip(Me.Button81, "Visitor")
        Me.Button81.UseVisualStyleBackColor = True
        '
        'Button80
        '
        Me.Button80.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button80.Location = New System.Drawing.Point(879, 218)
        Me.Button80.Margin = New System.Windows.Forms.Padding(2)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(109, 30)
        Me.Button80.TabIndex = 176
        Me.Button80.Text = "TM"
        Me.ToolTip74.SetToolTip(Me.Button80, "True Missionary")
        Me.Button80.UseVisualStyleBackColor = True
        '
        'Button79
        '
        Me.Button79.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button79.Location = New System.Drawing.Point(879, 185)
        Me.Button79.Margin = New System.Windows.Forms.Padding(2)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(109, 30)
        Me.Button79.TabIndex = 175
        Me.Button79.Text = "TI"
        Me.ToolTip83.SetToolTip(Me.Button79, "Tidings")
        Me.Button79.UseVisualStyleBackColor = True
        '
        'Button88
        '
        Me.Button88.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button88.Location = New System.Drawing.Point(269, 218)
        Me.Button88.Margin = New System.Windows.Forms.Padding(2)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(109, 30)
        Me.Button88.TabIndex = 174
        Me.Button88.Text = "SW"
        Me.ToolTip34.SetToolTip(Me.Button88, "Southern Watchman")
        Me.Button88.UseVisualStyleBackColor = True
        '
        'Button89
        '
        Me.Button89.BackColor = System.Drawing.Color.PowderBlue
        Me.Button89.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button89.Location = New System.Drawing.Point(269, 316)
        Me.Button89.Margin = New System.Windows.Forms.Padding(2)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(109, 30)
        Me.Button89.TabIndex = 173
        Me.Button89.Text = "ST"
        Me.ToolTip33.SetToolTip(Me.Button89, "Signs of the Times")
        Me.Button89.UseVisualStyleBackColor = False
        '
        'Button90
        '
        Me.Button90.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button90.Location = New System.Drawing.Point(879, 152)
        Me.Button90.Margin = New System.Windows.Forms.Padding(2)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(109, 30)
        Me.Button90.TabIndex = 172
        Me.Button90.Text = "SS"
        Me.ToolTip73.SetToolTip(Me.Button90, "Sabbath School Worker")
        Me.Button90.UseVisualStyleBackColor = True
        '
        'Button92
        '
        Me.Button92.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button92.Location = New System.Drawing.Point(879, 119)
        Me.Button92.Margin = New System.Windows.Forms.Padding(2)
        Me.Button92.Name = "Button92"
        Me.Button92.Size = New System.Drawing.Size(109, 30)
        Me.Button92.TabIndex = 171
        Me.Button92.Text = "SF"
        Me.ToolTip72.SetToolTip(Me.Button92, "Southern Field Echo")
        Me.Button92.UseVisualStyleBackColor = True
        '
        'Button93
        '
        Me.Button93.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button93.Location = New System.Drawing.Point(879, 85)
        Me.Button93.Margin = New System.Windows.Forms.Padding(2)
        Me.Button93.Name = "Button93"
        Me.Button93.Size = New System.Drawing.Size(109, 30)
        Me.Button93.TabIndex = 170
        Me.Button93.Text = "SA"
        Me.ToolTip71.SetToolTip(Me.Button93, "Sanitarium Announcement")
        Me.Button93.UseVisualStyleBackColor = True
        '
        'Button94
        '
        Me.Button94.BackColor = System.Drawing.Color.PowderBlue
        Me.Button94.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button94.Location = New System.Drawing.Point(269, 283)
        Me.Button94.Margin = New System.Windows.Forms.Padding(2)
        Me.Button94.Name = "Button94"
        Me.Button94.Size = New System.Drawing.Size(109, 30)
        Me.Button94.TabIndex = 169
        Me.Button94.Text = "RH"
        Me.ToolTip32.SetToolTip(Me.Button94, "Review & Herald")
        Me.Button94.UseVisualStyleBackColor = False
        '
        'Button95
        '
        Me.Button95.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button95.Location = New System.Drawing.Point(269, 185)
        Me.Button95.Margin = New System.Windows.Forms.Padding(2)
        Me.Button95.Name = "Button95"
        Me.Button95.Size = New System.Drawing.Size(109, 30)
        Me.Button95.TabIndex = 168
        Me.Button95.Text = "PT"
        Me.ToolTip31.SetToolTip(Me.Button95, "Present Truth")
        Me.Button95.UseVisualStyleBackColor = True
        '
        'Button96
        '
        Me.Button96.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button96.Location = New System.Drawing.Point(879, 53)
        Me.Button96.Margin = New System.Windows.Forms.Padding(2)
        Me.Button96.Name = "Button96"
        Me.Button96.Size = New System.Drawing.Size(109, 30)
        Me.Button96.TabIndex = 167
        Me.Button96.Text = "RP"
        Me.ToolTip70.SetToolTip(Me.Button96, "Report of Progress")
        Me.Button96.UseVisualStyleBackColor = True
        '
        'Button97
        '
        Me.Button97.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button97.Location = New System.Drawing.Point(269, 152)
        Me.Button97.Margin = New System.Windows.Forms.Padding(2)
        Me.Button97.Name = "Button97"
        Me.Button97.Size = New System.Drawing.Size(109, 30)
        Me.Button97.TabIndex = 166
        Me.Button97.Text = "PR"
        Me.ToolTip30.SetToolTip(Me.Button97, "Present Truth UK")
        Me.Button97.UseVisualStyleBackColor = True
        '
        'Button98
        '
        Me.Button98.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button98.Location = New System.Drawing.Point(758, 382)
        Me.Button98.Margin = New System.Windows.Forms.Padding(2)
        Me.Button98.Name = "Button98"
        Me.Button98.Size = New System.Drawing.Size(109, 30)
        Me.Button98.TabIndex = 165
        Me.Button98.Text = "PU"
        Me.ToolTip7.SetToolTip(Me.Button98, "Pacific Health Journal")
        Me.Button98.UseVisualStyleBackColor = True
        '
        'Button99
        '
        Me.Button99.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button99.Location = New System.Drawing.Point(758, 349)
        Me.Button99.Margin = New System.Windows.Forms.Padding(2)
        Me.Button99.Name = "Button99"
        Me.Button99.Size = New System.Drawing.Size(109, 30)
        Me.Button99.TabIndex = 164
        Me.Button99.Text = "PH"
        Me.ToolTip69.SetToolTip(Me.Button99, "Pacific Health Journal")
        Me.Button99.UseVisualStyleBackColor = True
        '
        'Button100
        '
        Me.Button100.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button100.Location = New System.Drawing.Point(758, 316)
        Me.Button100.Margin = New System.Windows.Forms.Padding(2)
        Me.Button100.Name = "Button100"
        Me.Button100.Size = New System.Drawing.Size(109, 30)
        Me.Button100.TabIndex = 163
        Me.Button100.Text = "OW"
        Me.ToolTip68.SetToolTip(Me.Button100, "Oriental Watchman")
        Me.Button100.UseVisualStyleBackColor = True
        '
        'Button101
        '
        Me.Button101.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button101.Location = New System.Drawing.Point(758, 283)
        Me.Button101.Margin = New System.Windows.Forms.Padding(2)
        Me.Button101.Name = "Button101"
        Me.Button101.Size = New System.Drawing.Size(109, 30)
        Me.Button101.TabIndex = 162
        Me.Button101.Text = "OL"
        Me.ToolTip82.SetToolTip(Me.Button101, "Outlook")
        Me.Button101.UseVisualStyleBackColor = True
        '
        'Button102
        '
        Me.Button102.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button102.Location = New System.Drawing.Point(758, 251)
        Me.Button102.Margin = New System.Windows.Forms.Padding(2)
        Me.Button102.Name = "Button102"
        Me.Button102.Size = New System.Drawing.Size(109, 30)
        Me.Button102.TabIndex = 161
        Me.Button102.Text = "NU"
        Me.ToolTip67.SetToolTip(Me.Button102, "Northern Union Reaper")
        Me.Button102.UseVisualStyleBackColor = True
        '
        'Button103
        '
        Me.Button103.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button103.Location = New System.Drawing.Point(758, 218)
        Me.Button103.Margin = New System.Windows.Forms.Padding(2)
        Me.Button103.Name = "Button103"
        Me.Button103.Size = New System.Drawing.Size(109, 30)
        Me.Button103.TabIndex = 160
        Me.Button103.Text = "NI"
        Me.ToolTip66.SetToolTip(Me.Button103, "Northern Illinois Reporter")
        Me.Button103.UseVisualStyleBackColor = True
        '
        'Button104
        '
        Me.Button104.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button104.Location = New System.Drawing.Point(758, 185)
        Me.Button104.Margin = New System.Windows.Forms.Padding(2)
        Me.Button104.Name = "Button104"
        Me.Button104.Size = New System.Drawing.Size(109, 30)
        Me.Button104.TabIndex = 159
        Me.Button104.Text = "NP"
        Me.ToolTip65.SetToolTip(Me.Button104, "North Pacific Union Gleaner")
        Me.Button104.UseVisualStyleBackColor = True
        '
        'Button105
        '
        Me.Button105.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button105.Location = New System.Drawing.Point(758, 152)
        Me.Button105.Margin = New System.Windows.Forms.Padding(2)
        Me.Button105.Name = "Button105"
        Me.Button105.Size = New System.Drawing.Size(109, 30)
        Me.Button105.TabIndex = 158
        Me.Button105.Text = "NY"
        Me.ToolTip64.SetToolTip(Me.Button105, "New York Indicator")
        Me.Button105.UseVisualStyleBackColor = True
        '
        'Button106
        '
        Me.Button106.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button106.Location = New System.Drawing.Point(758, 119)
        Me.Button106.Margin = New System.Windows.Forms.Padding(2)
        Me.Button106.Name = "Button106"
        Me.Button106.Size = New System.Drawing.Size(109, 30)
        Me.Button106.TabIndex = 157
        Me.Button106.Text = "NS"
        Me.ToolTip81.SetToolTip(Me.Button106, "Needs")
        Me.Button106.UseVisualStyleBackColor = True
        '
        'Button107
        '
        Me.Button107.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button107.Location = New System.Drawing.Point(758, 85)
        Me.Button107.Margin = New System.Windows.Forms.Padding(2)
        Me.Button107.Name = "Button107"
        Me.Button107.Size = New System.Drawing.Size(109, 30)
        Me.Button107.TabIndex = 156
        Me.Button107.Text = "NR"
        Me.ToolTip63.SetToolTip(Me.Button107, "Nebraska Reporter")
        Me.Button107.UseVisualStyleBackColor = True
        '
        'Button108
        '
        Me.Button108.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button108.Location = New System.Drawing.Point(758, 53)
        Me.Button108.Margin = New System.Windows.Forms.Padding(2)
        Me.Button108.Name = "Button108"
        Me.Button108.Size = New System.Drawing.Size(109, 30)
        Me.Button108.TabIndex = 155
        Me.Button108.Text = "MR"
        Me.ToolTip62.SetToolTip(Me.Button108, "Monthly Missionary Reading")
        Me.Button108.UseVisualStyleBackColor = True
        '
        'Button109
        '
        Me.Button109.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button109.Location = New System.Drawing.Point(635, 382)
        Me.Button109.Margin = New System.Windows.Forms.Padding(2)
        Me.Button109.Name = "Button109"
        Me.Button109.Size = New System.Drawing.Size(109, 30)
        Me.Button109.TabIndex = 154
        Me.Button109.Text = "MW"
        Me.ToolTip61.SetToolTip(Me.Button109, "Missionary Worker")
        Me.Button109.UseVisualStyleBackColor = True
        '
        'Button110
        '
        Me.Button110.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button110.Location = New System.Drawing.Point(635, 349)
        Me.Button110.Margin = New System.Windows.Forms.Padding(2)
        Me.Button110.Name = "Button110"
        Me.Button110.Size = New System.Drawing.Size(109, 30)
        Me.Button110.TabIndex = 153
        Me.Button110.Text = "MN"
        Me.ToolTip60.SetToolTip(Me.Button110, "Minnesota Worker")
        Me.Button110.UseVisualStyleBackColor = True
        '
        'Button111
        '
        Me.Button111.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button111.Location = New System.Drawing.Point(635, 316)
        Me.Button111.Margin = New System.Windows.Forms.Padding(2)
        Me.Button111.Name = "Button111"
        Me.Button111.Size = New System.Drawing.Size(109, 30)
        Me.Button111.TabIndex = 152
        Me.Button111.Text = "MG"
        Me.ToolTip6.SetToolTip(Me.Button111, "Messenger")
        Me.Button111.UseVisualStyleBackColor = True
        '
        'Button112
        '
        Me.Button112.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button112.Location = New System.Drawing.Point(635, 283)
        Me.Button112.Margin = New System.Windows.Forms.Padding(2)
        Me.Button112.Name = "Button112"
        Me.Button112.Size = New System.Drawing.Size(109, 30)
        Me.Button112.TabIndex = 151
        Me.Button112.Text = "MM"
        Me.ToolTip59.SetToolTip(Me.Button112, "Medical Missionary")
        Me.Button112.UseVisualStyleBackColor = True
        '
        'Button113
        '
        Me.Button113.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button113.Location = New System.Drawing.Point(635, 251)
        Me.Button113.Margin = New System.Windows.Forms.Padding(2)
        Me.Button113.Name = "Button113"
        Me.Button113.Size = New System.Drawing.Size(109, 30)
        Me.Button113.TabIndex = 150
        Me.Button113.Text = "ME"
        Me.ToolTip58.SetToolTip(Me.Button113, "Medical Evangelist")
        Me.Button113.UseVisualStyleBackColor = True
        '
        'Button114
        '
        Me.Button114.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button114.Location = New System.Drawing.Point(635, 218)
        Me.Button114.Margin = New System.Windows.Forms.Padding(2)
        Me.Button114.Name = "Button114"
        Me.Button114.Size = New System.Drawing.Size(109, 30)
        Me.Button114.TabIndex = 149
        Me.Button114.Text = "LU"
        Me.ToolTip57.SetToolTip(Me.Button114, "Lake Union Herald")
        Me.Button114.UseVisualStyleBackColor = True
        '
        'Button115
        '
        Me.Button115.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button115.Location = New System.Drawing.Point(635, 185)
        Me.Button115.Margin = New System.Windows.Forms.Padding(2)
        Me.Button115.Name = "Button115"
        Me.Button115.Size = New System.Drawing.Size(109, 30)
        Me.Button115.TabIndex = 148
        Me.Button115.Text = "IR"
        Me.ToolTip56.SetToolTip(Me.Button115, "Indiana Reporter")
        Me.Button115.UseVisualStyleBackColor = True
        '
        'Button116
        '
        Me.Button116.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button116.Location = New System.Drawing.Point(635, 152)
        Me.Button116.Margin = New System.Windows.Forms.Padding(2)
        Me.Button116.Name = "Button116"
        Me.Button116.Size = New System.Drawing.Size(109, 30)
        Me.Button116.TabIndex = 147
        Me.Button116.Text = "HM"
        Me.ToolTip55.SetToolTip(Me.Button116, "Home Missionary")
        Me.Button116.UseVisualStyleBackColor = True
        '
        'Button117
        '
        Me.Button117.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button117.Location = New System.Drawing.Point(635, 119)
        Me.Button117.Margin = New System.Windows.Forms.Padding(2)
        Me.Button117.Name = "Button117"
        Me.Button117.Size = New System.Drawing.Size(109, 30)
        Me.Button117.TabIndex = 146
        Me.Button117.Text = "HR"
        Me.ToolTip54.SetToolTip(Me.Button117, "Health Reformer")
        Me.Button117.UseVisualStyleBackColor = True
        '
        'Button118
        '
        Me.Button118.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button118.Location = New System.Drawing.Point(635, 53)
        Me.Button118.Margin = New System.Windows.Forms.Padding(2)
        Me.Button118.Name = "Button118"
        Me.Button118.Size = New System.Drawing.Size(109, 30)
        Me.Button118.TabIndex = 145
        Me.Button118.Text = "GT"
        Me.ToolTip52.SetToolTip(Me.Button118, "Gospel of Health")
        Me.Button118.UseVisualStyleBackColor = True
        '
        'Button119
        '
        Me.Button119.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button119.Location = New System.Drawing.Point(512, 382)
        Me.Button119.Margin = New System.Windows.Forms.Padding(2)
        Me.Button119.Name = "Button119"
        Me.Button119.Size = New System.Drawing.Size(109, 30)
        Me.Button119.TabIndex = 144
        Me.Button119.Text = "GM"
        Me.ToolTip51.SetToolTip(Me.Button119, "Gospel Medical Missionary")
        Me.Button119.UseVisualStyleBackColor = True
        '
        'Button120
        '
        Me.Button120.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button120.Location = New System.Drawing.Point(512, 349)
        Me.Button120.Margin = New System.Windows.Forms.Padding(2)
        Me.Button120.Name = "Button120"
        Me.Button120.Size = New System.Drawing.Size(109, 30)
        Me.Button120.TabIndex = 143
        Me.Button120.Text = "GH"
        Me.ToolTip50.SetToolTip(Me.Button120, "Gospel Herald/Southern Missionary")
        Me.Button120.UseVisualStyleBackColor = True
        '
        'Button121
        '
        Me.Button121.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button121.Location = New System.Drawing.Point(635, 85)
        Me.Button121.Margin = New System.Windows.Forms.Padding(2)
        Me.Button121.Name = "Button121"
        Me.Button121.Size = New System.Drawing.Size(109, 30)
        Me.Button121.TabIndex = 142
        Me.Button121.Text = "GS"
        Me.ToolTip53.SetToolTip(Me.Button121, "Good Samaritan")
        Me.Button121.UseVisualStyleBackColor = True
        '
        'Button122
        '
        Me.Button122.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button122.Location = New System.Drawing.Point(512, 316)
        Me.Button122.Margin = New System.Windows.Forms.Padding(2)
        Me.Button122.Name = "Button122"
        Me.Button122.Size = New System.Drawing.Size(109, 30)
        Me.Button122.TabIndex = 141
        Me.Button122.Text = "GD"
        Me.ToolTip5.SetToolTip(Me.Button122, "General Conference Daily Bulletin")
        Me.Button122.UseVisualStyleBackColor = True
        '
        'Button123
        '
        Me.Button123.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button123.Location = New System.Drawing.Point(269, 119)
        Me.Button123.Margin = New System.Windows.Forms.Padding(2)
        Me.Button123.Name = "Button123"
        Me.Button123.Size = New System.Drawing.Size(109, 30)
        Me.Button123.TabIndex = 140
        Me.Button123.Text = "GB"
        Me.ToolTip3.SetToolTip(Me.Button123, "General Conferance Bulletin")
        Me.Button123.UseVisualStyleBackColor = True
        '
        'Button124
        '
        Me.Button124.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button124.Location = New System.Drawing.Point(512, 283)
        Me.Button124.Margin = New System.Windows.Forms.Padding(2)
        Me.Button124.Name = "Button124"
        Me.Button124.Size = New System.Drawing.Size(109, 30)
        Me.Button124.TabIndex = 139
        Me.Button124.Text = "GA"
        Me.ToolTip80.SetToolTip(Me.Button124, "Gazette")
        Me.Button124.UseVisualStyleBackColor = True
        '
        'Button125
        '
        Me.Button125.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button125.Location = New System.Drawing.Point(512, 251)
        Me.Button125.Margin = New System.Windows.Forms.Padding(2)
        Me.Button125.Name = "Button125"
        Me.Button125.Size = New System.Drawing.Size(109, 30)
        Me.Button125.TabIndex = 138
        Me.Button125.Text = "FP"
        Me.ToolTip49.SetToolTip(Me.Button125, "Forrest Park Reporter")
        Me.Button125.UseVisualStyleBackColor = True
        '
        'Button126
        '
        Me.Button126.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button126.Location = New System.Drawing.Point(512, 218)
        Me.Button126.Margin = New System.Windows.Forms.Padding(2)
        Me.Button126.Name = "Button126"
        Me.Button126.Size = New System.Drawing.Size(109, 30)
        Me.Button126.TabIndex = 137
        Me.Button126.Text = "EM"
        Me.ToolTip48.SetToolTip(Me.Button126, "Educational Messenger")
        Me.Button126.UseVisualStyleBackColor = True
        '
        'Button127
        '
        Me.Button127.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button127.Location = New System.Drawing.Point(512, 185)
        Me.Button127.Margin = New System.Windows.Forms.Padding(2)
        Me.Button127.Name = "Button127"
        Me.Button127.Size = New System.Drawing.Size(109, 30)
        Me.Button127.TabIndex = 136
        Me.Button127.Text = "EC"
        Me.ToolTip79.SetToolTip(Me.Button127, "Echoes")
        Me.Button127.UseVisualStyleBackColor = True
        '
        'Button128
        '
        Me.Button128.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button128.Location = New System.Drawing.Point(512, 152)
        Me.Button128.Margin = New System.Windows.Forms.Padding(2)
        Me.Button128.Name = "Button128"
        Me.Button128.Size = New System.Drawing.Size(109, 30)
        Me.Button128.TabIndex = 135
        Me.Button128.Text = "DS"
        Me.ToolTip47.SetToolTip(Me.Button128, "Day Star")
        Me.Button128.UseVisualStyleBackColor = True
        '
        'Button129
        '
        Me.Button129.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button129.Location = New System.Drawing.Point(512, 53)
        Me.Button129.Margin = New System.Windows.Forms.Padding(2)
        Me.Button129.Name = "Button129"
        Me.Button129.Size = New System.Drawing.Size(109, 30)
        Me.Button129.TabIndex = 134
        Me.Button129.Text = "CR"
        Me.ToolTip44.SetToolTip(Me.Button129, "Christian Educator")
        Me.Button129.UseVisualStyleBackColor = True
        '
        'Button130
        '
        Me.Button130.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button130.Location = New System.Drawing.Point(390, 382)
        Me.Button130.Margin = New System.Windows.Forms.Padding(2)
        Me.Button130.Name = "Button130"
        Me.Button130.Size = New System.Drawing.Size(109, 30)
        Me.Button130.TabIndex = 133
        Me.Button130.Text = "CN"
        Me.ToolTip43.SetToolTip(Me.Button130, "Christian Education")
        Me.Button130.UseVisualStyleBackColor = True
        '
        'Button131
        '
        Me.Button131.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button131.Location = New System.Drawing.Point(512, 85)
        Me.Button131.Margin = New System.Windows.Forms.Padding(2)
        Me.Button131.Name = "Button131"
        Me.Button131.Size = New System.Drawing.Size(109, 30)
        Me.Button131.TabIndex = 132
        Me.Button131.Text = "CG"
        Me.ToolTip45.SetToolTip(Me.Button131, "Battle Creek College Record")
        Me.Button131.UseVisualStyleBackColor = True
        '
        'Button132
        '
        Me.Button132.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button132.Location = New System.Drawing.Point(390, 283)
        Me.Button132.Margin = New System.Windows.Forms.Padding(2)
        Me.Button132.Name = "Button132"
        Me.Button132.Size = New System.Drawing.Size(109, 30)
        Me.Button132.TabIndex = 131
        Me.Button132.Text = "BU"
        Me.ToolTip78.SetToolTip(Me.Button132, "Bulletin")
        Me.Button132.UseVisualStyleBackColor = True
        '
        'Button133
        '
        Me.Button133.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button133.Location = New System.Drawing.Point(390, 251)
        Me.Button133.Margin = New System.Windows.Forms.Padding(2)
        Me.Button133.Name = "Button133"
        Me.Button133.Size = New System.Drawing.Size(109, 30)
        Me.Button133.TabIndex = 130
        Me.Button133.Text = "BS"
        Me.ToolTip40.SetToolTip(Me.Button133, "Broadside")
        Me.Button133.UseVisualStyleBackColor = True
        '
        'Button134
        '
        Me.Button134.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button134.Location = New System.Drawing.Point(390, 185)
        Me.Button134.Margin = New System.Windows.Forms.Padding(2)
        Me.Button134.Name = "Button134"
        Me.Button134.Size = New System.Drawing.Size(109, 30)
        Me.Button134.TabIndex = 129
        Me.Button134.Text = "AY"
        Me.ToolTip4.SetToolTip(Me.Button134, "Australian Youth")
        Me.Button134.UseVisualStyleBackColor = True
        '
        'Button135
        '
        Me.Button135.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button135.Location = New System.Drawing.Point(390, 349)
        Me.Button135.Margin = New System.Windows.Forms.Padding(2)
        Me.Button135.Name = "Button135"
        Me.Button135.Size = New System.Drawing.Size(109, 30)
        Me.Button135.TabIndex = 128
        Me.Button135.Text = "CE"
        Me.ToolTip42.SetToolTip(Me.Button135, "Central Advance")
        Me.Button135.UseVisualStyleBackColor = True
        '
        'Button136
        '
        Me.Button136.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button136.Location = New System.Drawing.Point(512, 119)
        Me.Button136.Margin = New System.Windows.Forms.Padding(2)
        Me.Button136.Name = "Button136"
        Me.Button136.Size = New System.Drawing.Size(109, 30)
        Me.Button136.TabIndex = 127
        Me.Button136.Text = "CU"
        Me.ToolTip46.SetToolTip(Me.Button136, "Canadian Union Messenger")
        Me.Button136.UseVisualStyleBackColor = True
        '
        'Button137
        '
        Me.Button137.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button137.Location = New System.Drawing.Point(269, 85)
        Me.Button137.Margin = New System.Windows.Forms.Padding(2)
        Me.Button137.Name = "Button137"
        Me.Button137.Size = New System.Drawing.Size(109, 30)
        Me.Button137.TabIndex = 126
        Me.Button137.Text = "BT"
        Me.ToolTip29.SetToolTip(Me.Button137, "Bible Training School")
        Me.Button137.UseVisualStyleBackColor = True
        '
        'Button138
        '
        Me.Button138.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button138.Location = New System.Drawing.Point(269, 53)
        Me.Button138.Margin = New System.Windows.Forms.Padding(2)
        Me.Button138.Name = "Button138"
        Me.Button138.Size = New System.Drawing.Size(109, 30)
        Me.Button138.TabIndex = 125
        Me.Button138.Text = "BE"
        Me.ToolTip28.SetToolTip(Me.Button138, "Bible Echo")
        Me.Button138.UseVisualStyleBackColor = True
        '
        'Button139
        '
        Me.Button139.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button139.Location = New System.Drawing.Point(390, 119)
        Me.Button139.Margin = New System.Windows.Forms.Padding(2)
        Me.Button139.Name = "Button139"
        Me.Button139.Size = New System.Drawing.Size(109, 30)
        Me.Button139.TabIndex = 124
        Me.Button139.Text = "AC"
        Me.ToolTip38.SetToolTip(Me.Button139, "Australasian Union Conference Recorder")
        Me.Button139.UseVisualStyleBackColor = True
        '
        'Button140
        '
        Me.Button140.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button140.Location = New System.Drawing.Point(390, 152)
        Me.Button140.Margin = New System.Windows.Forms.Padding(2)
        Me.Button140.Name = "Button140"
        Me.Button140.Size = New System.Drawing.Size(109, 30)
        Me.Button140.TabIndex = 123
        Me.Button140.Text = "AG"
        Me.ToolTip39.SetToolTip(Me.Button140, "Atlantic Union Gleaner")
        Me.Button140.UseVisualStyleBackColor = True
        '
        'Button141
        '
        Me.Button141.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button141.Location = New System.Drawing.Point(390, 316)
        Me.Button141.Margin = New System.Windows.Forms.Padding(2)
        Me.Button141.Name = "Button141"
        Me.Button141.Size = New System.Drawing.Size(109, 30)
        Me.Button141.TabIndex = 122
        Me.Button141.Text = "CA"
        Me.ToolTip41.SetToolTip(Me.Button141, "Canvasser")
        Me.Button141.UseVisualStyleBackColor = True
        '
        'Button142
        '
        Me.Button142.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button142.Location = New System.Drawing.Point(390, 85)
        Me.Button142.Margin = New System.Windows.Forms.Padding(2)
        Me.Button142.Name = "Button142"
        Me.Button142.Size = New System.Drawing.Size(109, 30)
        Me.Button142.TabIndex = 121
        Me.Button142.Text = "AV"
        Me.ToolTip37.SetToolTip(Me.Button142, "Advocate")
        Me.Button142.UseVisualStyleBackColor = True
        '
        'Button143
        '
        Me.Button143.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button143.Location = New System.Drawing.Point(390, 53)
        Me.Button143.Margin = New System.Windows.Forms.Padding(2)
        Me.Button143.Name = "Button143"
        Me.Button143.Size = New System.Drawing.Size(109, 30)
        Me.Button143.TabIndex = 120
        Me.Button143.Text = "AD"
        Me.ToolTip36.SetToolTip(Me.Button143, "Advance")
        Me.Button143.UseVisualStyleBackColor = True
        '
        'Button144
        '
        Me.Button144.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button144.Location = New System.Drawing.Point(149, 218)
        Me.Button144.Margin = New System.Windows.Forms.Padding(2)
        Me.Button144.Name = "Button144"
        Me.Button144.Size = New System.Drawing.Size(109, 30)
        Me.Button144.TabIndex = 119
        Me.Button144.Text = "SG"
        Me.ToolTip23.SetToolTip(Me.Button144, "Spiritual Gifts")
        Me.Button144.UseVisualStyleBackColor = True
        '
        'Button145
        '
        Me.Button145.BackColor = System.Drawing.Color.PowderBlue
        Me.Button145.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button145.Location = New System.Drawing.Point(149, 283)
        Me.Button145.Margin = New System.Windows.Forms.Padding(2)
        Me.Button145.Name = "Button145"
        Me.Button145.Size = New System.Drawing.Size(109, 30)
        Me.Button145.TabIndex = 118
        Me.Button145.Text = "1SP-4SP"
        Me.ToolTip25.SetToolTip(Me.Button145, "Spirit of Prophecy")
        Me.Button145.UseVisualStyleBackColor = False
        '
        'Button147
        '
        Me.Button147.BackColor = System.Drawing.Color.PowderBlue
        Me.Button147.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button147.Location = New System.Drawing.Point(149, 316)
        Me.Button147.Margin = New System.Windows.Forms.Padding(2)
        Me.Button147.Name = "Button147"
        Me.Button147.Size = New System.Drawing.Size(109, 30)
        Me.Button147.TabIndex = 116
        Me.Button147.Text = "1T-9T"
        Me.ToolTip26.SetToolTip(Me.Button147, "Testimonies to the Church")
        Me.Button147.UseVisualStyleBackColor = False
        '
        'Button148
        '
        Me.Button148.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button148.Location = New System.Drawing.Point(149, 349)
        Me.Button148.Margin = New System.Windows.Forms.Padding(2)
        Me.Button148.Name = "Button148"
        Me.Button148.Size = New System.Drawing.Size(109, 30)
        Me.Button148.TabIndex = 115
        Me.Button148.Text = "WF"
        Me.ToolTip27.SetToolTip(Me.Button148, "Word to the Little Flock")
        Me.Button148.UseVisualStyleBackColor = True
        '
        'Button149
        '
        Me.Button149.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button149.Location = New System.Drawing.Point(149, 251)
        Me.Button149.Margin = New System.Windows.Forms.Padding(2)
        Me.Button149.Name = "Button149"
        Me.Button149.Size = New System.Drawing.Size(109, 30)
        Me.Button149.TabIndex = 114
        Me.Button149.Text = "SJ"
        Me.ToolTip24.SetToolTip(Me.Button149, "Story of Jesus")
        Me.Button149.UseVisualStyleBackColor = True
        '
        'Button150
        '
        Me.Button150.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button150.Location = New System.Drawing.Point(149, 185)
        Me.Button150.Margin = New System.Windows.Forms.Padding(2)
        Me.Button150.Name = "Button150"
        Me.Button150.Size = New System.Drawing.Size(109, 30)
        Me.Button150.TabIndex = 113
        Me.Button150.Text = "SC"
        Me.ToolTip22.SetToolTip(Me.Button150, "Steps to Christ")
        Me.Button150.UseVisualStyleBackColor = True
        '
        'Button151
        '
        Me.Button151.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button151.Location = New System.Drawing.Point(149, 152)
        Me.Button151.Margin = New System.Windows.Forms.Padding(2)
        Me.Button151.Name = "Button151"
        Me.Button151.Size = New System.Drawing.Size(109, 30)
        Me.Button151.TabIndex = 112
        Me.Button151.Text = "PK"
        Me.ToolTip21.SetToolTip(Me.Button151, "Prophets & Kings")
        Me.Button151.UseVisualStyleBackColor = True
        '
        'Button152
        '
        Me.Button152.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button152.Location = New System.Drawing.Point(149, 119)
        Me.Button152.Margin = New System.Windows.Forms.Padding(2)
        Me.Button152.Name = "Button152"
        Me.Button152.Size = New System.Drawing.Size(109, 30)
        Me.Button152.TabIndex = 111
        Me.Button152.Text = "PP"
        Me.ToolTip20.SetToolTip(Me.Button152, "Patriarches & Prophets")
        Me.Button152.UseVisualStyleBackColor = True
        '
        'Button153
        '
        Me.Button153.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button153.Location = New System.Drawing.Point(149, 85)
        Me.Button153.Margin = New System.Windows.Forms.Padding(2)
        Me.Button153.Name = "Button153"
        Me.Button153.Size = New System.Drawing.Size(109, 30)
        Me.Button153.TabIndex = 110
        Me.Button153.Text = "MH"
        Me.ToolTip2.SetToolTip(Me.Button153, "Ministry of Healing")
        Me.Button153.UseVisualStyleBackColor = True
        '
        'Button154
        '
        Me.Button154.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button154.Location = New System.Drawing.Point(149, 53)
        Me.Button154.Margin = New System.Windows.Forms.Padding(2)
        Me.Button154.Name = "Button154"
        Me.Button154.Size = New System.Drawing.Size(109, 30)
        Me.Button154.TabIndex = 109
        Me.Button154.Text = "MB"
        Me.ToolTip19.SetToolTip(Me.Button154, "Mount of Blessing")
        Me.Button154.UseVisualStyleBackColor = True
        '
        'Button155
        '
        Me.Button155.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button155.Location = New System.Drawing.Point(27, 382)
        Me.Button155.Margin = New System.Windows.Forms.Padding(2)
        Me.Button155.Name = "Button155"
        Me.Button155.Size = New System.Drawing.Size(109, 30)
        Me.Button155.TabIndex = 108
        Me.Button155.Text = "LS"
        Me.ToolTip18.SetToolTip(Me.Button155, "Life Sketches")
        Me.Button155.UseVisualStyleBackColor = True
        '
        'Button156
        '
        Me.Button156.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button156.Location = New System.Drawing.Point(27, 349)
        Me.Button156.Margin = New System.Windows.Forms.Padding(2)
        Me.Button156.Name = "Button156"
        Me.Button156.Size = New System.Drawing.Size(109, 30)
        Me.Button156.TabIndex = 107
        Me.Button156.Text = "LP"
        Me.ToolTip17.SetToolTip(Me.Button156, "Life of Paul")
        Me.Button156.UseVisualStyleBackColor = True
        '
        'Button157
        '
        Me.Button157.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button157.Location = New System.Drawing.Point(27, 316)
        Me.Button157.Margin = New System.Windows.Forms.Padding(2)
        Me.Button157.Name = "Button157"
        Me.Button157.Size = New System.Drawing.Size(109, 30)
        Me.Button157.TabIndex = 106
        Me.Button157.Text = "HS"
        Me.ToolTip16.SetToolTip(Me.Button157, "Historical Sketches")
        Me.Button157.UseVisualStyleBackColor = True
        '
        'Button158
        '
        Me.Button158.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button158.Location = New System.Drawing.Point(27, 283)
        Me.Button158.Margin = New System.Windows.Forms.Padding(2)
        Me.Button158.Name = "Button158"
        Me.Button158.Size = New System.Drawing.Size(109, 30)
        Me.Button158.TabIndex = 105
        Me.Button158.Text = "EW"
        Me.ToolTip15.SetToolTip(Me.Button158, "Early Writings")
        Me.Button158.UseVisualStyleBackColor = True
        '
        'Button159
        '
        Me.Button159.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button159.Location = New System.Drawing.Point(27, 251)
        Me.Button159.Margin = New System.Windows.Forms.Padding(2)
        Me.Button159.Name = "Button159"
        Me.Button159.Size = New System.Drawing.Size(109, 30)
        Me.Button159.TabIndex = 104
        Me.Button159.Text = "EV"
        Me.ToolTip14.SetToolTip(Me.Button159, "Evangelism excerpts")
        Me.Button159.UseVisualStyleBackColor = True
        '
        'Button160
        '
        Me.Button160.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button160.Location = New System.Drawing.Point(27, 218)
        Me.Button160.Margin = New System.Windows.Forms.Padding(2)
        Me.Button160.Name = "Button160"
        Me.Button160.Size = New System.Drawing.Size(109, 30)
        Me.Button160.TabIndex = 103
        Me.Button160.Text = "ED"
        Me.ToolTip13.SetToolTip(Me.Button160, "Education")
        Me.Button160.UseVisualStyleBackColor = True
        '
        'Button161
        '
        Me.Button161.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button161.Location = New System.Drawing.Point(27, 185)
        Me.Button161.Margin = New System.Windows.Forms.Padding(2)
        Me.Button161.Name = "Button161"
        Me.Button161.Size = New System.Drawing.Size(109, 30)
        Me.Button161.TabIndex = 102
        Me.Button161.Text = "GC"
        Me.ToolTip12.SetToolTip(Me.Button161, "Great Controversy")
        Me.Button161.UseVisualStyleBackColor = True
        '
        'Button162
        '
        Me.Button162.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button162.Location = New System.Drawing.Point(27, 152)
        Me.Button162.Margin = New System.Windows.Forms.Padding(2)
        Me.Button162.Name = "Button162"
        Me.Button162.Size = New System.Drawing.Size(109, 30)
        Me.Button162.TabIndex = 101
        Me.Button162.Text = "DA"
        Me.ToolTip11.SetToolTip(Me.Button162, "Desire of Ages")
        Me.Button162.UseVisualStyleBackColor = True
        '
        'Button163
        '
        Me.Button163.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button163.Location = New System.Drawing.Point(27, 119)
        Me.Button163.Margin = New System.Windows.Forms.Padding(2)
        Me.Button163.Name = "Button163"
        Me.Button163.Size = New System.Drawing.Size(109, 30)
        Me.Button163.TabIndex = 100
        Me.Button163.Text = "CO"
        Me.ToolTip10.SetToolTip(Me.Button163, "Christ's Object Lessons")
        Me.Button163.UseVisualStyleBackColor = True
        '
        'Button164
        '
        Me.Button164.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button164.Location = New System.Drawing.Point(28, 53)
        Me.Button164.Margin = New System.Windows.Forms.Padding(2)
        Me.Button164.Name = "Button164"
        Me.Button164.Size = New System.Drawing.Size(109, 30)
        Me.Button164.TabIndex = 99
        Me.Button164.Text = "AA"
        Me.ToolTip1.SetToolTip(Me.Button164, "Acts of the Apostles")
        Me.Button164.UseVisualStyleBackColor = True
        '
        'Button146
        '
        Me.Button146.BackColor = System.Drawing.Color.NavajoWhite
        Me.Button146.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button146.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button146.Location = New System.Drawing.Point(1120, 542)
        Me.Button146.Margin = New System.Windows.Forms.Padding(2)
        Me.Button146.Name = "Button146"
        Me.Button146.Size = New System.Drawing.Size(66, 28)
        Me.Button146.TabIndex = 21
        Me.Button146.Text = "HITS"
        Me.Button146.UseVisualStyleBackColor = False
        '
        'Web
        '
        Me.Web.Location = New System.Drawing.Point(1204, 9)
        Me.Web.Margin = New System.Windows.Forms.Padding(2)
        Me.Web.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Web.Name = "Web"
        Me.Web.ScrollBarsEnabled = False
        Me.Web.Size = New System.Drawing.Size(208, 119)
        Me.Web.TabIndex = 23
        '
        'Button166
        '
        Me.Button166.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button166.Location = New System.Drawing.Point(1118, -1)
        Me.Button166.Margin = New System.Windows.Forms.Padding(1)
        Me.Button166.Name = "Button166"
        Me.Button166.Size = New System.Drawing.Size(68, 30)
        Me.Button166.TabIndex = 26
        Me.Button166.Text = "SETUP"
        Me.Button166.UseVisualStyleBackColor = True
        '
        'RTF4
        '
        Me.RTF4.BackColor = System.Drawing.Color.White
        Me.RTF4.Cursor = System.Windows.Forms.Cursors.Default
        Me.RTF4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTF4.HideSelection = False
        Me.RTF4.Location = New System.Drawing.Point(1338, 189)
        Me.RTF4.Margin = New System.Windows.Forms.Padding(2)
        Me.RTF4.Name = "RTF4"
        Me.RTF4.ReadOnly = True
        Me.RTF4.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RTF4.Size = New System.Drawing.Size(74, 106)
        Me.RTF4.TabIndex = 27
        Me.RTF4.Text = ""
        Me.RTF4.WordWrap = False
        '
        'Button167
        '
        Me.Button167.BackColor = System.Drawing.Color.NavajoWhite
        Me.Button167.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button167.Location = New System.Drawing.Point(1119, 358)
        Me.Button167.Margin = New System.Windows.Forms.Padding(2)
        Me.Button167.Name = "Button167"
        Me.Button167.Size = New System.Drawing.Size(66, 28)
        Me.Button167.TabIndex = 28
        Me.Button167.Text = "BM"
        Me.ToolTip150.SetToolTip(Me.Button167, "BookMarks")
        Me.Button167.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(1121, 504)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 17)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Label13"
        '
        'RTF5
        '
        Me.RTF5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.RTF5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RTF5.Font = New System.Drawing.Font("Lucida Sans Unicode", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTF5.Location = New System.Drawing.Point(1202, 310)
        Me.RTF5.Margin = New System.Windows.Forms.Padding(15)
        Me.RTF5.Name = "RTF5"
        Me.RTF5.ReadOnly = True
        Me.RTF5.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RTF5.Size = New System.Drawing.Size(69, 52)
        Me.RTF5.TabIndex = 31
        Me.RTF5.TabStop = False
        Me.RTF5.Text = ""
        '
        'RTF6
        '
        Me.RTF6.BackColor = System.Drawing.Color.White
        Me.RTF6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTF6.HideSelection = False
        Me.RTF6.Location = New System.Drawing.Point(1200, 369)
        Me.RTF6.Margin = New System.Windows.Forms.Padding(2)
        Me.RTF6.Name = "RTF6"
        Me.RTF6.ReadOnly = True
        Me.RTF6.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RTF6.Size = New System.Drawing.Size(71, 48)
        Me.RTF6.TabIndex = 32
        Me.RTF6.Text = ""
        '
        'Button168
        '
        Me.Button168.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.Button168.Location = New System.Drawing.Point(1119, 58)
        Me.Button168.Margin = New System.Windows.Forms.Padding(2)
        Me.Button168.Name = "Button168"
        Me.Button168.Size = New System.Drawing.Size(66, 28)
        Me.Button168.TabIndex = 33
        Me.Button168.Text = "Linear"
        Me.Button168.UseVisualStyleBackColor = False
        '
        'Button170
        '
        Me.Button170.BackColor = System.Drawing.Color.White
        Me.Button170.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button170.Location = New System.Drawing.Point(608, 1)
        Me.Button170.Margin = New System.Windows.Forms.Padding(2)
        Me.Button170.Name = "Button170"
        Me.Button170.Size = New System.Drawing.Size(95, 28)
        Me.Button170.TabIndex = 36
        Me.Button170.Text = "HEBREW"
        Me.Button170.UseVisualStyleBackColor = False
        '
        'Button173
        '
        Me.Button173.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.Button173.Location = New System.Drawing.Point(1118, 82)
        Me.Button173.Margin = New System.Windows.Forms.Padding(2)
        Me.Button173.Name = "Button173"
        Me.Button173.Size = New System.Drawing.Size(66, 28)
        Me.Button173.TabIndex = 37
        Me.Button173.Text = "Strongs"
        Me.Button173.UseVisualStyleBackColor = False
        '
        'Button77
        '
        Me.Button77.BackColor = System.Drawing.Color.White
        Me.Button77.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button77.Location = New System.Drawing.Point(731, 1)
        Me.Button77.Margin = New System.Windows.Forms.Padding(2)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(95, 28)
        Me.Button77.TabIndex = 38
        Me.Button77.Text = "GRAMMAR"
        Me.Button77.UseVisualStyleBackColor = False
        Me.Button77.Visible = False
        '
        'LV1
        '
        Me.LV1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV1.FullRowSelect = True
        Me.LV1.HideSelection = False
        Me.LV1.Location = New System.Drawing.Point(1204, 2)
        Me.LV1.MultiSelect = False
        Me.LV1.Name = "LV1"
        Me.LV1.OwnerDraw = True
        Me.LV1.Size = New System.Drawing.Size(207, 48)
        Me.LV1.TabIndex = 41
        Me.LV1.UseCompatibleStateImageBehavior = False
        '
        'Player
        '
        Me.Player.Enabled = True
        Me.Player.Location = New System.Drawing.Point(1210, 505)
        Me.Player.Name = "Player"
        Me.Player.OcxState = CType(resources.GetObject("Player.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Player.Size = New System.Drawing.Size(147, 65)
        Me.Player.TabIndex = 40
        Me.Player.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1463, 504)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 32)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Label3"
        '
        'RTHistory
        '
        Me.RTHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTHistory.Location = New System.Drawing.Point(1200, 421)
        Me.RTHistory.Name = "RTHistory"
        Me.RTHistory.ReadOnly = True
        Me.RTHistory.Size = New System.Drawing.Size(62, 50)
        Me.RTHistory.TabIndex = 43
        Me.RTHistory.Text = ""
        '
        'LV2
        '
        Me.LV2.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LV2.FullRowSelect = True
        Me.LV2.HideSelection = False
        Me.LV2.Location = New System.Drawing.Point(1204, 38)
        Me.LV2.MultiSelect = False
        Me.LV2.Name = "LV2"
        Me.LV2.OwnerDraw = True
        Me.LV2.Size = New System.Drawing.Size(207, 48)
        Me.LV2.TabIndex = 44
        Me.LV2.UseCompatibleStateImageBehavior = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(1002, 200)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(114, 65)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 45
        Me.PictureBox1.TabStop = False
        '
        'LV3
        '
        Me.LV3.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LV3.FullRowSelect = True
        Me.LV3.HideSelection = False
        Me.LV3.Location = New System.Drawing.Point(1283, 310)
        Me.LV3.MultiSelect = False
        Me.LV3.Name = "LV3"
        Me.LV3.OwnerDraw = True
        Me.LV3.Size = New System.Drawing.Size(128, 48)
        Me.LV3.TabIndex = 46
        Me.LV3.UseCompatibleStateImageBehavior = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Button177)
        Me.Panel1.Controls.Add(Me.Button176)
        Me.Panel1.Controls.Add(Me.Button169)
        Me.Panel1.Location = New System.Drawing.Point(1276, 425)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 30)
        Me.Panel1.TabIndex = 47
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(153, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 20)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Label5"
        '
        'Button177
        '
        Me.Button177.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Button177.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button177.Location = New System.Drawing.Point(102, 3)
        Me.Button177.Name = "Button177"
        Me.Button177.Size = New System.Drawing.Size(50, 28)
        Me.Button177.TabIndex = 2
        Me.Button177.Text = "IMG"
        Me.ToolTip154.SetToolTip(Me.Button177, "Image Link")
        Me.Button177.UseVisualStyleBackColor = False
        '
        'Button176
        '
        Me.Button176.BackColor = System.Drawing.Color.LightGreen
        Me.Button176.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button176.Location = New System.Drawing.Point(56, 3)
        Me.Button176.Name = "Button176"
        Me.Button176.Size = New System.Drawing.Size(42, 28)
        Me.Button176.TabIndex = 1
        Me.Button176.Text = "PM"
        Me.ToolTip153.SetToolTip(Me.Button176, "Music")
        Me.Button176.UseVisualStyleBackColor = False
        '
        'Button169
        '
        Me.Button169.BackColor = System.Drawing.Color.Khaki
        Me.Button169.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button169.Location = New System.Drawing.Point(10, 2)
        Me.Button169.Name = "Button169"
        Me.Button169.Size = New System.Drawing.Size(42, 28)
        Me.Button169.TabIndex = 0
        Me.Button169.Text = "CF"
        Me.ToolTip152.SetToolTip(Me.Button169, "Cross-Reference")
        Me.Button169.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(1212, 585)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(74, 50)
        Me.PictureBox2.TabIndex = 48
        Me.PictureBox2.TabStop = False
        '
        'ToolTip152
        '
        Me.ToolTip152.ToolTipTitle = "Insert"
        '
        'ToolTip153
        '
        Me.ToolTip153.ToolTipTitle = "Play"
        '
        'ToolTip154
        '
        Me.ToolTip154.ToolTipTitle = "Insert"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.Location = New System.Drawing.Point(1113, 430)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(81, 25)
        Me.LinkLabel1.TabIndex = 49
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Update"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1628, 781)
        Me.Controls.Add(Me.RTHistory)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LV3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LV2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LV1)
        Me.Controls.Add(Me.Player)
        Me.Controls.Add(Me.Button77)
        Me.Controls.Add(Me.Button173)
        Me.Controls.Add(Me.Button170)
        Me.Controls.Add(Me.Button168)
        Me.Controls.Add(Me.RTF4)
        Me.Controls.Add(Me.RTF6)
        Me.Controls.Add(Me.RTF5)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Button167)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Button166)
        Me.Controls.Add(Me.Web)
        Me.Controls.Add(Me.Button146)
        Me.Controls.Add(Me.RTF3)
        Me.Controls.Add(Me.Button76)
        Me.Controls.Add(Me.RTF1)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.RTF2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MinimumSize = New System.Drawing.Size(1070, 698)
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
