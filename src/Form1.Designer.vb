<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SaitenBtn = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Filemenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Saitenmenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Kakuninmenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Helpmenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cmnt = New System.Windows.Forms.TextBox()
        Me.TpBtn = New System.Windows.Forms.Button()
        Me.TmBtn = New System.Windows.Forms.Button()
        Me.All1 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Avebox = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Forudabtn = New System.Windows.Forms.Button()
        Me.Nagarelbl = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Skgazo = New System.Windows.Forms.PictureBox()
        Me.Ymbtn = New System.Windows.Forms.Button()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Sagyo1btn = New System.Windows.Forms.Button()
        Me.Sagyo3btn = New System.Windows.Forms.Button()
        Me.Sagyo4btn = New System.Windows.Forms.Button()
        Me.Sagyo5btn = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Htgokei = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Sagyo2btn = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.KekkaBox = New System.Windows.Forms.ListBox()
        Me.Kaito = New System.Windows.Forms.ListBox()
        Me.Kojin = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Hyobtn = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Prnbtn = New System.Windows.Forms.Button()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Kdbtn = New System.Windows.Forms.Button()
        Me.Ssbtn = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Paintpic = New System.Windows.Forms.PictureBox()
        Me.tatemigi = New System.Windows.Forms.PictureBox()
        Me.tatehidari = New System.Windows.Forms.PictureBox()
        Me.yokosita = New System.Windows.Forms.PictureBox()
        Me.yokoue = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Maingazo = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Skgazo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.Paintpic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tatemigi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tatehidari, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.yokosita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.yokoue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Maingazo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SaitenBtn
        '
        Me.SaitenBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SaitenBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.SaitenBtn.Font = New System.Drawing.Font("MS UI Gothic", 9.5!)
        Me.SaitenBtn.Location = New System.Drawing.Point(560, 594)
        Me.SaitenBtn.Name = "SaitenBtn"
        Me.SaitenBtn.Size = New System.Drawing.Size(47, 23)
        Me.SaitenBtn.TabIndex = 0
        Me.SaitenBtn.Tag = "Botan"
        Me.SaitenBtn.Text = "採点"
        Me.SaitenBtn.UseVisualStyleBackColor = False
        Me.SaitenBtn.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Filemenu, Me.Saitenmenu, Me.Kakuninmenu, Me.Helpmenu})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1065, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Filemenu
        '
        Me.Filemenu.Name = "Filemenu"
        Me.Filemenu.Size = New System.Drawing.Size(58, 20)
        Me.Filemenu.Text = "終了(&X)"
        '
        'Saitenmenu
        '
        Me.Saitenmenu.Name = "Saitenmenu"
        Me.Saitenmenu.Size = New System.Drawing.Size(57, 20)
        Me.Saitenmenu.Text = "採点(&T)"
        '
        'Kakuninmenu
        '
        Me.Kakuninmenu.Name = "Kakuninmenu"
        Me.Kakuninmenu.Size = New System.Drawing.Size(62, 20)
        Me.Kakuninmenu.Text = "確認(&M)"
        '
        'Helpmenu
        '
        Me.Helpmenu.Name = "Helpmenu"
        Me.Helpmenu.Size = New System.Drawing.Size(65, 20)
        Me.Helpmenu.Text = "ヘルプ(&H)"
        '
        'Cmnt
        '
        Me.Cmnt.BackColor = System.Drawing.Color.White
        Me.Cmnt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Cmnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Cmnt.Location = New System.Drawing.Point(629, 565)
        Me.Cmnt.Multiline = True
        Me.Cmnt.Name = "Cmnt"
        Me.Cmnt.ReadOnly = True
        Me.Cmnt.Size = New System.Drawing.Size(420, 78)
        Me.Cmnt.TabIndex = 9
        Me.Cmnt.Tag = "Haiten"
        Me.Cmnt.Text = "説明"
        Me.Cmnt.Visible = False
        '
        'TpBtn
        '
        Me.TpBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TpBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TpBtn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TpBtn.Location = New System.Drawing.Point(1033, 48)
        Me.TpBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.TpBtn.Name = "TpBtn"
        Me.TpBtn.Size = New System.Drawing.Size(21, 20)
        Me.TpBtn.TabIndex = 1
        Me.TpBtn.Tag = "Botan"
        Me.TpBtn.Text = "＋"
        Me.TpBtn.UseVisualStyleBackColor = False
        Me.TpBtn.Visible = False
        '
        'TmBtn
        '
        Me.TmBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TmBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TmBtn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TmBtn.Location = New System.Drawing.Point(1011, 48)
        Me.TmBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.TmBtn.Name = "TmBtn"
        Me.TmBtn.Size = New System.Drawing.Size(21, 20)
        Me.TmBtn.TabIndex = 24
        Me.TmBtn.Tag = "Botan"
        Me.TmBtn.Text = "ー"
        Me.TmBtn.UseVisualStyleBackColor = False
        Me.TmBtn.Visible = False
        '
        'All1
        '
        Me.All1.AutoSize = True
        Me.All1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.All1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.All1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.All1.Location = New System.Drawing.Point(997, 30)
        Me.All1.Name = "All1"
        Me.All1.Size = New System.Drawing.Size(22, 15)
        Me.All1.TabIndex = 71
        Me.All1.Tag = "Haiten"
        Me.All1.Text = "全"
        Me.All1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Title = "データ保存"
        '
        'Avebox
        '
        Me.Avebox.BackColor = System.Drawing.Color.White
        Me.Avebox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Avebox.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Avebox.Location = New System.Drawing.Point(691, 532)
        Me.Avebox.Name = "Avebox"
        Me.Avebox.ReadOnly = True
        Me.Avebox.Size = New System.Drawing.Size(80, 15)
        Me.Avebox.TabIndex = 88
        Me.Avebox.Tag = "Tok"
        Me.Avebox.Text = "AVE 55.5"
        Me.Avebox.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Location = New System.Drawing.Point(684, 47)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(158, 148)
        Me.ListBox1.TabIndex = 112
        Me.ListBox1.Tag = "Botan"
        Me.ListBox1.Visible = False
        '
        'Forudabtn
        '
        Me.Forudabtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Forudabtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Forudabtn.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.Forudabtn.Location = New System.Drawing.Point(821, 25)
        Me.Forudabtn.Name = "Forudabtn"
        Me.Forudabtn.Size = New System.Drawing.Size(20, 20)
        Me.Forudabtn.TabIndex = 113
        Me.Forudabtn.Tag = "Botan"
        Me.Forudabtn.Text = "他"
        Me.Forudabtn.UseVisualStyleBackColor = False
        Me.Forudabtn.Visible = False
        '
        'Nagarelbl
        '
        Me.Nagarelbl.AutoSize = True
        Me.Nagarelbl.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Nagarelbl.ForeColor = System.Drawing.Color.Blue
        Me.Nagarelbl.Location = New System.Drawing.Point(540, 513)
        Me.Nagarelbl.Name = "Nagarelbl"
        Me.Nagarelbl.Size = New System.Drawing.Size(43, 15)
        Me.Nagarelbl.TabIndex = 122
        Me.Nagarelbl.Text = "マーク"
        Me.Nagarelbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Nagarelbl.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Skgazo)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(681, 450)
        Me.Panel1.TabIndex = 135
        Me.Panel1.Visible = False
        '
        'Skgazo
        '
        Me.Skgazo.BackColor = System.Drawing.Color.White
        Me.Skgazo.Image = My.Resources.titlests
        Me.Skgazo.InitialImage = Nothing
        Me.Skgazo.Location = New System.Drawing.Point(0, -25)
        Me.Skgazo.Name = "Skgazo"
        Me.Skgazo.Size = New System.Drawing.Size(680, 959)
        Me.Skgazo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Skgazo.TabIndex = 10
        Me.Skgazo.TabStop = False
        Me.Skgazo.Tag = "Haiten"
        '
        'Ymbtn
        '
        Me.Ymbtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Ymbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Ymbtn.Font = New System.Drawing.Font("MS UI Gothic", 9.5!)
        Me.Ymbtn.Location = New System.Drawing.Point(560, 594)
        Me.Ymbtn.Name = "Ymbtn"
        Me.Ymbtn.Size = New System.Drawing.Size(48, 23)
        Me.Ymbtn.TabIndex = 136
        Me.Ymbtn.Tag = "Botan"
        Me.Ymbtn.Text = "読取"
        Me.Ymbtn.UseVisualStyleBackColor = False
        Me.Ymbtn.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 16
        Me.ListBox2.Location = New System.Drawing.Point(851, 46)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(159, 482)
        Me.ListBox2.TabIndex = 140
        Me.ListBox2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(854, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 142
        Me.Label1.Tag = ""
        Me.Label1.Text = "欄 正解        配点"
        Me.Label1.Visible = False
        '
        'Sagyo1btn
        '
        Me.Sagyo1btn.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Sagyo1btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Sagyo1btn.Font = New System.Drawing.Font("MS UI Gothic", 9.5!)
        Me.Sagyo1btn.Location = New System.Drawing.Point(4, 22)
        Me.Sagyo1btn.Name = "Sagyo1btn"
        Me.Sagyo1btn.Size = New System.Drawing.Size(70, 23)
        Me.Sagyo1btn.TabIndex = 143
        Me.Sagyo1btn.Tag = "Botan"
        Me.Sagyo1btn.Text = "正解読込"
        Me.Sagyo1btn.UseVisualStyleBackColor = False
        '
        'Sagyo3btn
        '
        Me.Sagyo3btn.BackColor = System.Drawing.Color.White
        Me.Sagyo3btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Sagyo3btn.Font = New System.Drawing.Font("MS UI Gothic", 9.5!)
        Me.Sagyo3btn.Location = New System.Drawing.Point(185, 22)
        Me.Sagyo3btn.Name = "Sagyo3btn"
        Me.Sagyo3btn.Size = New System.Drawing.Size(112, 23)
        Me.Sagyo3btn.TabIndex = 144
        Me.Sagyo3btn.Tag = "Botan"
        Me.Sagyo3btn.Text = "解答フォルダ選択"
        Me.Sagyo3btn.UseVisualStyleBackColor = False
        '
        'Sagyo4btn
        '
        Me.Sagyo4btn.BackColor = System.Drawing.Color.White
        Me.Sagyo4btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Sagyo4btn.Font = New System.Drawing.Font("MS UI Gothic", 9.5!)
        Me.Sagyo4btn.Location = New System.Drawing.Point(317, 22)
        Me.Sagyo4btn.Name = "Sagyo4btn"
        Me.Sagyo4btn.Size = New System.Drawing.Size(46, 23)
        Me.Sagyo4btn.TabIndex = 145
        Me.Sagyo4btn.Tag = "Botan"
        Me.Sagyo4btn.Text = "採点"
        Me.Sagyo4btn.UseVisualStyleBackColor = False
        '
        'Sagyo5btn
        '
        Me.Sagyo5btn.BackColor = System.Drawing.Color.White
        Me.Sagyo5btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Sagyo5btn.Font = New System.Drawing.Font("MS UI Gothic", 9.5!)
        Me.Sagyo5btn.Location = New System.Drawing.Point(383, 22)
        Me.Sagyo5btn.Name = "Sagyo5btn"
        Me.Sagyo5btn.Size = New System.Drawing.Size(46, 23)
        Me.Sagyo5btn.TabIndex = 146
        Me.Sagyo5btn.Tag = "Botan"
        Me.Sagyo5btn.Text = "印刷"
        Me.Sagyo5btn.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(74, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 15)
        Me.Label2.TabIndex = 147
        Me.Label2.Tag = "Sonota"
        Me.Label2.Text = "→"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(297, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 15)
        Me.Label3.TabIndex = 148
        Me.Label3.Tag = "Sonota"
        Me.Label3.Text = "→"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(363, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 15)
        Me.Label4.TabIndex = 149
        Me.Label4.Tag = "Sonota"
        Me.Label4.Text = "→"
        '
        'Htgokei
        '
        Me.Htgokei.AutoSize = True
        Me.Htgokei.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.Htgokei.Location = New System.Drawing.Point(947, 532)
        Me.Htgokei.Name = "Htgokei"
        Me.Htgokei.Size = New System.Drawing.Size(68, 15)
        Me.Htgokei.TabIndex = 150
        Me.Htgokei.Text = "60点満点"
        Me.Htgokei.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Sagyo2btn)
        Me.Panel2.Controls.Add(Me.Sagyo1btn)
        Me.Panel2.Controls.Add(Me.Sagyo3btn)
        Me.Panel2.Controls.Add(Me.Sagyo5btn)
        Me.Panel2.Controls.Add(Me.Sagyo4btn)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(29, 586)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(449, 58)
        Me.Panel2.TabIndex = 152
        Me.Panel2.Visible = False
        '
        'Sagyo2btn
        '
        Me.Sagyo2btn.BackColor = System.Drawing.Color.White
        Me.Sagyo2btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Sagyo2btn.Font = New System.Drawing.Font("MS UI Gothic", 9.5!)
        Me.Sagyo2btn.Location = New System.Drawing.Point(93, 22)
        Me.Sagyo2btn.Name = "Sagyo2btn"
        Me.Sagyo2btn.Size = New System.Drawing.Size(72, 23)
        Me.Sagyo2btn.TabIndex = 154
        Me.Sagyo2btn.Tag = "Botan"
        Me.Sagyo2btn.Text = "マーク読取"
        Me.Sagyo2btn.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(165, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 15)
        Me.Label6.TabIndex = 155
        Me.Label6.Tag = "Sonota"
        Me.Label6.Text = "→"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(687, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 15)
        Me.Label5.TabIndex = 153
        Me.Label5.Tag = ""
        Me.Label5.Text = "解答画像"
        Me.Label5.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(684, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 15)
        Me.Label7.TabIndex = 154
        Me.Label7.Tag = ""
        Me.Label7.Text = "解答フォルダ"
        Me.Label7.Visible = False
        '
        'KekkaBox
        '
        Me.KekkaBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KekkaBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KekkaBox.FormattingEnabled = True
        Me.KekkaBox.ItemHeight = 16
        Me.KekkaBox.Location = New System.Drawing.Point(687, 46)
        Me.KekkaBox.Name = "KekkaBox"
        Me.KekkaBox.Size = New System.Drawing.Size(82, 482)
        Me.KekkaBox.TabIndex = 158
        Me.KekkaBox.Visible = False
        '
        'Kaito
        '
        Me.Kaito.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.Kaito.FormattingEnabled = True
        Me.Kaito.ItemHeight = 16
        Me.Kaito.Location = New System.Drawing.Point(686, 220)
        Me.Kaito.Name = "Kaito"
        Me.Kaito.Size = New System.Drawing.Size(155, 308)
        Me.Kaito.TabIndex = 159
        Me.Kaito.Visible = False
        '
        'Kojin
        '
        Me.Kojin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Kojin.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Kojin.FormattingEnabled = True
        Me.Kojin.ItemHeight = 16
        Me.Kojin.Location = New System.Drawing.Point(773, 46)
        Me.Kojin.Name = "Kojin"
        Me.Kojin.Size = New System.Drawing.Size(73, 482)
        Me.Kojin.TabIndex = 159
        Me.Kojin.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(680, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 160
        Me.Label8.Tag = ""
        Me.Label8.Text = "番号 得点"
        Me.Label8.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(707, 199)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(119, 16)
        Me.Label9.TabIndex = 161
        Me.Label9.Tag = ""
        Me.Label9.Text = "↑フォルダ選択"
        Me.Label9.Visible = False
        '
        'Hyobtn
        '
        Me.Hyobtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Hyobtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Hyobtn.Font = New System.Drawing.Font("MS UI Gothic", 9.5!)
        Me.Hyobtn.Location = New System.Drawing.Point(560, 594)
        Me.Hyobtn.Name = "Hyobtn"
        Me.Hyobtn.Size = New System.Drawing.Size(48, 23)
        Me.Hyobtn.TabIndex = 163
        Me.Hyobtn.Tag = "Botan"
        Me.Hyobtn.Text = "印刷"
        Me.Hyobtn.UseVisualStyleBackColor = False
        Me.Hyobtn.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.TextBox1.Location = New System.Drawing.Point(645, 586)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(420, 78)
        Me.TextBox1.TabIndex = 164
        Me.TextBox1.Tag = "Haiten"
        Me.TextBox1.Text = "印刷"
        Me.TextBox1.Visible = False
        '
        'Prnbtn
        '
        Me.Prnbtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Prnbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Prnbtn.Font = New System.Drawing.Font("MS UI Gothic", 9.5!)
        Me.Prnbtn.Location = New System.Drawing.Point(560, 566)
        Me.Prnbtn.Name = "Prnbtn"
        Me.Prnbtn.Size = New System.Drawing.Size(48, 23)
        Me.Prnbtn.TabIndex = 166
        Me.Prnbtn.Tag = "Botan"
        Me.Prnbtn.Text = "印刷"
        Me.Prnbtn.UseVisualStyleBackColor = False
        Me.Prnbtn.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 16
        Me.ListBox3.Location = New System.Drawing.Point(18, 450)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(607, 50)
        Me.ListBox3.TabIndex = 167
        Me.ListBox3.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(686, 455)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(159, 15)
        Me.Label11.TabIndex = 168
        Me.Label11.Tag = ""
        Me.Label11.Text = "配点変更 クリック→"
        Me.Label11.Visible = False
        '
        'Kdbtn
        '
        Me.Kdbtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Kdbtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Kdbtn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Kdbtn.Location = New System.Drawing.Point(591, 454)
        Me.Kdbtn.Name = "Kdbtn"
        Me.Kdbtn.Size = New System.Drawing.Size(40, 22)
        Me.Kdbtn.TabIndex = 169
        Me.Kdbtn.Text = "拡大"
        Me.Kdbtn.UseVisualStyleBackColor = False
        Me.Kdbtn.Visible = False
        '
        'Ssbtn
        '
        Me.Ssbtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Ssbtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ssbtn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ssbtn.Location = New System.Drawing.Point(543, 454)
        Me.Ssbtn.Name = "Ssbtn"
        Me.Ssbtn.Size = New System.Drawing.Size(40, 22)
        Me.Ssbtn.TabIndex = 170
        Me.Ssbtn.Text = "縮小"
        Me.Ssbtn.UseVisualStyleBackColor = False
        Me.Ssbtn.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.TextBox2.Location = New System.Drawing.Point(684, 46)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(156, 482)
        Me.TextBox2.TabIndex = 171
        Me.TextBox2.Tag = "Haiten"
        Me.TextBox2.Text = "済"
        Me.TextBox2.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(776, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 172
        Me.Label10.Tag = ""
        Me.Label10.Text = "欄 正誤"
        Me.Label10.Visible = False
        '
        'Paintpic
        '
        Me.Paintpic.BackColor = System.Drawing.Color.White
        Me.Paintpic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Paintpic.Image = My.Resources.paintbtn
        Me.Paintpic.Location = New System.Drawing.Point(629, 536)
        Me.Paintpic.Name = "Paintpic"
        Me.Paintpic.Size = New System.Drawing.Size(86, 24)
        Me.Paintpic.TabIndex = 174
        Me.Paintpic.TabStop = False
        Me.Paintpic.Visible = False
        '
        'tatemigi
        '
        Me.tatemigi.BackColor = System.Drawing.Color.Red
        Me.tatemigi.Location = New System.Drawing.Point(668, 88)
        Me.tatemigi.Name = "tatemigi"
        Me.tatemigi.Size = New System.Drawing.Size(3, 360)
        Me.tatemigi.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.tatemigi.TabIndex = 15
        Me.tatemigi.TabStop = False
        Me.tatemigi.Tag = "Haiten"
        Me.tatemigi.Visible = False
        '
        'tatehidari
        '
        Me.tatehidari.BackColor = System.Drawing.Color.Red
        Me.tatehidari.Location = New System.Drawing.Point(16, 88)
        Me.tatehidari.Name = "tatehidari"
        Me.tatehidari.Size = New System.Drawing.Size(3, 360)
        Me.tatehidari.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.tatehidari.TabIndex = 14
        Me.tatehidari.TabStop = False
        Me.tatehidari.Tag = "Haiten"
        Me.tatehidari.Visible = False
        '
        'yokosita
        '
        Me.yokosita.BackColor = System.Drawing.Color.Red
        Me.yokosita.Location = New System.Drawing.Point(18, 445)
        Me.yokosita.Name = "yokosita"
        Me.yokosita.Size = New System.Drawing.Size(650, 3)
        Me.yokosita.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.yokosita.TabIndex = 13
        Me.yokosita.TabStop = False
        Me.yokosita.Tag = "Haiten"
        Me.yokosita.Visible = False
        '
        'yokoue
        '
        Me.yokoue.BackColor = System.Drawing.Color.Red
        Me.yokoue.Location = New System.Drawing.Point(18, 88)
        Me.yokoue.Name = "yokoue"
        Me.yokoue.Size = New System.Drawing.Size(650, 3)
        Me.yokoue.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.yokoue.TabIndex = 12
        Me.yokoue.TabStop = False
        Me.yokoue.Tag = "Haiten"
        Me.yokoue.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.titlests
        Me.PictureBox1.Location = New System.Drawing.Point(839, 509)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(700, 987)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 173
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Maingazo
        '
        Me.Maingazo.BackColor = System.Drawing.Color.White
        Me.Maingazo.Image = My.Resources.title
        Me.Maingazo.InitialImage = Nothing
        Me.Maingazo.Location = New System.Drawing.Point(0, 0)
        Me.Maingazo.Name = "Maingazo"
        Me.Maingazo.Size = New System.Drawing.Size(1100, 700)
        Me.Maingazo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Maingazo.TabIndex = 2
        Me.Maingazo.TabStop = False
        Me.Maingazo.Tag = ""
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1065, 661)
        Me.Controls.Add(Me.Paintpic)
        Me.Controls.Add(Me.Kdbtn)
        Me.Controls.Add(Me.Ssbtn)
        Me.Controls.Add(Me.Nagarelbl)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Forudabtn)
        Me.Controls.Add(Me.Htgokei)
        Me.Controls.Add(Me.All1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Avebox)
        Me.Controls.Add(Me.TmBtn)
        Me.Controls.Add(Me.TpBtn)
        Me.Controls.Add(Me.Cmnt)
        Me.Controls.Add(Me.tatemigi)
        Me.Controls.Add(Me.tatehidari)
        Me.Controls.Add(Me.yokosita)
        Me.Controls.Add(Me.yokoue)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.KekkaBox)
        Me.Controls.Add(Me.Kaito)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Kojin)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Ymbtn)
        Me.Controls.Add(Me.SaitenBtn)
        Me.Controls.Add(Me.Hyobtn)
        Me.Controls.Add(Me.Prnbtn)
        Me.Controls.Add(Me.Maingazo)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "スキャナde採点"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.Skgazo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Paintpic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tatemigi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tatehidari, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.yokosita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.yokoue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Maingazo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaitenBtn As System.Windows.Forms.Button
    Friend WithEvents Maingazo As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Filemenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cmnt As System.Windows.Forms.TextBox
    Friend WithEvents Skgazo As System.Windows.Forms.PictureBox
    Friend WithEvents yokoue As System.Windows.Forms.PictureBox
    Friend WithEvents yokosita As System.Windows.Forms.PictureBox
    Friend WithEvents tatehidari As System.Windows.Forms.PictureBox
    Friend WithEvents tatemigi As System.Windows.Forms.PictureBox
    Friend WithEvents TpBtn As System.Windows.Forms.Button
    Friend WithEvents TmBtn As System.Windows.Forms.Button
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents All1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Avebox As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Forudabtn As System.Windows.Forms.Button
    Friend WithEvents Helpmenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Nagarelbl As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Ymbtn As System.Windows.Forms.Button
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Sagyo1btn As System.Windows.Forms.Button
    Friend WithEvents Sagyo3btn As System.Windows.Forms.Button
    Friend WithEvents Sagyo4btn As System.Windows.Forms.Button
    Friend WithEvents Sagyo5btn As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Htgokei As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Sagyo2btn As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents KekkaBox As System.Windows.Forms.ListBox
    Friend WithEvents Kaito As System.Windows.Forms.ListBox
    Friend WithEvents Kojin As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Hyobtn As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Prnbtn As System.Windows.Forms.Button
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents Saitenmenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Kakuninmenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Kdbtn As System.Windows.Forms.Button
    Friend WithEvents Ssbtn As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Paintpic As System.Windows.Forms.PictureBox

End Class
