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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmb_hzai = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txt_hukasa = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_pich1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_tool = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_mneji = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Radiotu = New System.Windows.Forms.RadioButton()
        Me.Radiotm = New System.Windows.Forms.RadioButton()
        Me.Radiots = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txt_ae2 = New System.Windows.Forms.TextBox()
        Me.txt_fz2 = New System.Windows.Forms.TextBox()
        Me.txt_kaisu2 = New System.Windows.Forms.TextBox()
        Me.txt_vf2 = New System.Windows.Forms.TextBox()
        Me.txt_rpm2 = New System.Windows.Forms.TextBox()
        Me.txt_hcatch = New System.Windows.Forms.TextBox()
        Me.txt_hrh = New System.Windows.Forms.TextBox()
        Me.txt_ae = New System.Windows.Forms.TextBox()
        Me.txt_fz = New System.Windows.Forms.TextBox()
        Me.txt_kaisu1 = New System.Windows.Forms.TextBox()
        Me.txt_vf1 = New System.Windows.Forms.TextBox()
        Me.txt_rpm1 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Radioucut = New System.Windows.Forms.RadioButton()
        Me.Radiodcut = New System.Windows.Forms.RadioButton()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Radiosub = New System.Windows.Forms.RadioButton()
        Me.Radiomain = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Radiodpe = New System.Windows.Forms.RadioButton()
        Me.Radiodpn = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Radioinc = New System.Windows.Forms.RadioButton()
        Me.Radioabs = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.rtxt_main = New System.Windows.Forms.RichTextBox()
        Me.cmd_calcu = New System.Windows.Forms.Button()
        Me.cmd_out = New System.Windows.Forms.Button()
        Me.cmd_fin = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button_to_Terms_of_service = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.cmb_hzai)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.txt_hukasa)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt_pich1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_tool)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmb_mneji)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(395, 257)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "工具形状と被削材"
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(224, 169)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(48, 19)
        Me.TextBox2.TabIndex = 17
        Me.TextBox2.Text = "おねじ"
        Me.TextBox2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(155, 169)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(44, 19)
        Me.TextBox1.TabIndex = 16
        Me.TextBox1.Text = "めねじ"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(25, 172)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 12)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "ねじタイプ"
        '
        'cmb_hzai
        '
        Me.cmb_hzai.FormattingEnabled = True
        Me.cmb_hzai.Location = New System.Drawing.Point(155, 225)
        Me.cmb_hzai.Name = "cmb_hzai"
        Me.cmb_hzai.Size = New System.Drawing.Size(139, 20)
        Me.cmb_hzai.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 228)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "被削材"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(299, 195)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "深さチェック"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txt_hukasa
        '
        Me.txt_hukasa.Location = New System.Drawing.Point(155, 197)
        Me.txt_hukasa.Name = "txt_hukasa"
        Me.txt_hukasa.Size = New System.Drawing.Size(56, 19)
        Me.txt_hukasa.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "ねじ深さ[mm]"
        '
        'txt_pich1
        '
        Me.txt_pich1.Location = New System.Drawing.Point(156, 141)
        Me.txt_pich1.Name = "txt_pich1"
        Me.txt_pich1.ReadOnly = True
        Me.txt_pich1.Size = New System.Drawing.Size(56, 19)
        Me.txt_pich1.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "ピッチ"
        '
        'txt_tool
        '
        Me.txt_tool.Location = New System.Drawing.Point(155, 113)
        Me.txt_tool.Name = "txt_tool"
        Me.txt_tool.ReadOnly = True
        Me.txt_tool.Size = New System.Drawing.Size(191, 19)
        Me.txt_tool.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "工具サイズ"
        '
        'cmb_mneji
        '
        Me.cmb_mneji.FormattingEnabled = True
        Me.cmb_mneji.Location = New System.Drawing.Point(156, 85)
        Me.cmb_mneji.Name = "cmb_mneji"
        Me.cmb_mneji.Size = New System.Drawing.Size(139, 20)
        Me.cmb_mneji.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Radiotu)
        Me.GroupBox2.Controls.Add(Me.Radiotm)
        Me.GroupBox2.Controls.Add(Me.Radiots)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 18)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(359, 61)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "工具タイプ"
        '
        'Radiotu
        '
        Me.Radiotu.AutoSize = True
        Me.Radiotu.Location = New System.Drawing.Point(22, 39)
        Me.Radiotu.Name = "Radiotu"
        Me.Radiotu.Size = New System.Drawing.Size(127, 16)
        Me.Radiotu.TabIndex = 2
        Me.Radiotu.TabStop = True
        Me.Radiotu.Text = "MMTU(ユニファイねじ)"
        Me.Radiotu.UseVisualStyleBackColor = True
        '
        'Radiotm
        '
        Me.Radiotm.AutoSize = True
        Me.Radiotm.Location = New System.Drawing.Point(180, 18)
        Me.Radiotm.Name = "Radiotm"
        Me.Radiotm.Size = New System.Drawing.Size(123, 16)
        Me.Radiotm.TabIndex = 1
        Me.Radiotm.TabStop = True
        Me.Radiotm.Text = "MMTM(メートルねじ）"
        Me.Radiotm.UseVisualStyleBackColor = True
        '
        'Radiots
        '
        Me.Radiots.AutoSize = True
        Me.Radiots.Location = New System.Drawing.Point(22, 18)
        Me.Radiots.Name = "Radiots"
        Me.Radiots.Size = New System.Drawing.Size(127, 16)
        Me.Radiots.TabIndex = 0
        Me.Radiots.TabStop = True
        Me.Radiots.Text = "MMTS(ミニチュアねじ）"
        Me.Radiots.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ねじの呼び径[mm]"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.txt_ae2)
        Me.GroupBox4.Controls.Add(Me.txt_fz2)
        Me.GroupBox4.Controls.Add(Me.txt_kaisu2)
        Me.GroupBox4.Controls.Add(Me.txt_vf2)
        Me.GroupBox4.Controls.Add(Me.txt_rpm2)
        Me.GroupBox4.Controls.Add(Me.txt_hcatch)
        Me.GroupBox4.Controls.Add(Me.txt_hrh)
        Me.GroupBox4.Controls.Add(Me.txt_ae)
        Me.GroupBox4.Controls.Add(Me.txt_fz)
        Me.GroupBox4.Controls.Add(Me.txt_kaisu1)
        Me.GroupBox4.Controls.Add(Me.txt_vf1)
        Me.GroupBox4.Controls.Add(Me.txt_rpm1)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.CheckBox2)
        Me.GroupBox4.Controls.Add(Me.CheckBox1)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Location = New System.Drawing.Point(14, 275)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(395, 321)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "加工条件"
        '
        'txt_ae2
        '
        Me.txt_ae2.Enabled = False
        Me.txt_ae2.Location = New System.Drawing.Point(310, 152)
        Me.txt_ae2.Name = "txt_ae2"
        Me.txt_ae2.Size = New System.Drawing.Size(56, 19)
        Me.txt_ae2.TabIndex = 27
        '
        'txt_fz2
        '
        Me.txt_fz2.Enabled = False
        Me.txt_fz2.Location = New System.Drawing.Point(309, 122)
        Me.txt_fz2.Name = "txt_fz2"
        Me.txt_fz2.Size = New System.Drawing.Size(56, 19)
        Me.txt_fz2.TabIndex = 26
        '
        'txt_kaisu2
        '
        Me.txt_kaisu2.Location = New System.Drawing.Point(310, 92)
        Me.txt_kaisu2.Name = "txt_kaisu2"
        Me.txt_kaisu2.Size = New System.Drawing.Size(55, 19)
        Me.txt_kaisu2.TabIndex = 25
        '
        'txt_vf2
        '
        Me.txt_vf2.Location = New System.Drawing.Point(310, 62)
        Me.txt_vf2.Name = "txt_vf2"
        Me.txt_vf2.Size = New System.Drawing.Size(55, 19)
        Me.txt_vf2.TabIndex = 24
        '
        'txt_rpm2
        '
        Me.txt_rpm2.Location = New System.Drawing.Point(310, 32)
        Me.txt_rpm2.Name = "txt_rpm2"
        Me.txt_rpm2.Size = New System.Drawing.Size(55, 19)
        Me.txt_rpm2.TabIndex = 23
        '
        'txt_hcatch
        '
        Me.txt_hcatch.Enabled = False
        Me.txt_hcatch.Location = New System.Drawing.Point(142, 212)
        Me.txt_hcatch.Name = "txt_hcatch"
        Me.txt_hcatch.Size = New System.Drawing.Size(55, 19)
        Me.txt_hcatch.TabIndex = 22
        '
        'txt_hrh
        '
        Me.txt_hrh.Location = New System.Drawing.Point(142, 182)
        Me.txt_hrh.Name = "txt_hrh"
        Me.txt_hrh.Size = New System.Drawing.Size(55, 19)
        Me.txt_hrh.TabIndex = 21
        '
        'txt_ae
        '
        Me.txt_ae.Enabled = False
        Me.txt_ae.Location = New System.Drawing.Point(142, 152)
        Me.txt_ae.Name = "txt_ae"
        Me.txt_ae.Size = New System.Drawing.Size(55, 19)
        Me.txt_ae.TabIndex = 20
        '
        'txt_fz
        '
        Me.txt_fz.Enabled = False
        Me.txt_fz.Location = New System.Drawing.Point(142, 122)
        Me.txt_fz.Name = "txt_fz"
        Me.txt_fz.Size = New System.Drawing.Size(55, 19)
        Me.txt_fz.TabIndex = 19
        '
        'txt_kaisu1
        '
        Me.txt_kaisu1.Enabled = False
        Me.txt_kaisu1.Location = New System.Drawing.Point(142, 92)
        Me.txt_kaisu1.Name = "txt_kaisu1"
        Me.txt_kaisu1.Size = New System.Drawing.Size(55, 19)
        Me.txt_kaisu1.TabIndex = 18
        '
        'txt_vf1
        '
        Me.txt_vf1.Enabled = False
        Me.txt_vf1.Location = New System.Drawing.Point(142, 62)
        Me.txt_vf1.Name = "txt_vf1"
        Me.txt_vf1.Size = New System.Drawing.Size(55, 19)
        Me.txt_vf1.TabIndex = 17
        '
        'txt_rpm1
        '
        Me.txt_rpm1.Enabled = False
        Me.txt_rpm1.Location = New System.Drawing.Point(142, 32)
        Me.txt_rpm1.Name = "txt_rpm1"
        Me.txt_rpm1.Size = New System.Drawing.Size(55, 19)
        Me.txt_rpm1.TabIndex = 16
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(309, 208)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 23)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "入力確定"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(220, 155)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 12)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "設定変更　⇒"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(220, 125)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 12)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "設定変更　⇒"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(220, 95)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 12)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "設定変更　⇒"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Radioucut)
        Me.GroupBox5.Controls.Add(Me.Radiodcut)
        Me.GroupBox5.Location = New System.Drawing.Point(20, 245)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(240, 40)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "切削方向"
        '
        'Radioucut
        '
        Me.Radioucut.AutoSize = True
        Me.Radioucut.Location = New System.Drawing.Point(130, 17)
        Me.Radioucut.Name = "Radioucut"
        Me.Radioucut.Size = New System.Drawing.Size(72, 16)
        Me.Radioucut.TabIndex = 1
        Me.Radioucut.TabStop = True
        Me.Radioucut.Text = "アップカット"
        Me.Radioucut.UseVisualStyleBackColor = True
        '
        'Radiodcut
        '
        Me.Radiodcut.AutoSize = True
        Me.Radiodcut.Location = New System.Drawing.Point(22, 17)
        Me.Radiodcut.Name = "Radiodcut"
        Me.Radiodcut.Size = New System.Drawing.Size(74, 16)
        Me.Radiodcut.TabIndex = 0
        Me.Radiodcut.TabStop = True
        Me.Radiodcut.Text = "ダウンカット"
        Me.Radiodcut.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(200, 295)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(67, 16)
        Me.CheckBox2.TabIndex = 10
        Me.CheckBox2.Text = "ゼロカット"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(28, 295)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Text = "円弧出力"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(220, 65)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 12)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "設定変更　⇒"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(25, 215)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(91, 12)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "参考下穴径[mm]"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(25, 185)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 12)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "ヘリカルＲ補正[mm]"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(220, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(73, 12)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "設定変更　⇒"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 155)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "切込み量[mm]"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(25, 125)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 12)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "一刃送り[mm/tooth]"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 12)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "切込み回数"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 12)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "送り速度[mm/min]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "回転数[min⁻¹]"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.GroupBox8)
        Me.GroupBox6.Controls.Add(Me.GroupBox9)
        Me.GroupBox6.Controls.Add(Me.GroupBox7)
        Me.GroupBox6.Location = New System.Drawing.Point(413, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(260, 180)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "NC出力設定"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Radiosub)
        Me.GroupBox8.Controls.Add(Me.Radiomain)
        Me.GroupBox8.Location = New System.Drawing.Point(16, 118)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(228, 43)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "出力プログラム"
        '
        'Radiosub
        '
        Me.Radiosub.AutoSize = True
        Me.Radiosub.Location = New System.Drawing.Point(132, 18)
        Me.Radiosub.Name = "Radiosub"
        Me.Radiosub.Size = New System.Drawing.Size(87, 16)
        Me.Radiosub.TabIndex = 1
        Me.Radiosub.TabStop = True
        Me.Radiosub.Text = "サブプログラム"
        Me.Radiosub.UseVisualStyleBackColor = True
        '
        'Radiomain
        '
        Me.Radiomain.AutoSize = True
        Me.Radiomain.Location = New System.Drawing.Point(18, 18)
        Me.Radiomain.Name = "Radiomain"
        Me.Radiomain.Size = New System.Drawing.Size(94, 16)
        Me.Radiomain.TabIndex = 0
        Me.Radiomain.TabStop = True
        Me.Radiomain.Text = "メインプログラム"
        Me.Radiomain.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Radiodpe)
        Me.GroupBox9.Controls.Add(Me.Radiodpn)
        Me.GroupBox9.Location = New System.Drawing.Point(16, 68)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(228, 43)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "送り速度表記"
        '
        'Radiodpe
        '
        Me.Radiodpe.AutoSize = True
        Me.Radiodpe.Location = New System.Drawing.Point(132, 18)
        Me.Radiodpe.Name = "Radiodpe"
        Me.Radiodpe.Size = New System.Drawing.Size(77, 16)
        Me.Radiodpe.TabIndex = 1
        Me.Radiodpe.TabStop = True
        Me.Radiodpe.Text = "小数点あり"
        Me.Radiodpe.UseVisualStyleBackColor = True
        '
        'Radiodpn
        '
        Me.Radiodpn.AutoSize = True
        Me.Radiodpn.Location = New System.Drawing.Point(18, 18)
        Me.Radiodpn.Name = "Radiodpn"
        Me.Radiodpn.Size = New System.Drawing.Size(78, 16)
        Me.Radiodpn.TabIndex = 0
        Me.Radiodpn.TabStop = True
        Me.Radiodpn.Text = "小数点なし"
        Me.Radiodpn.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Radioinc)
        Me.GroupBox7.Controls.Add(Me.Radioabs)
        Me.GroupBox7.Location = New System.Drawing.Point(16, 18)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(228, 43)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "出力形式"
        '
        'Radioinc
        '
        Me.Radioinc.AutoSize = True
        Me.Radioinc.Location = New System.Drawing.Point(132, 18)
        Me.Radioinc.Name = "Radioinc"
        Me.Radioinc.Size = New System.Drawing.Size(70, 16)
        Me.Radioinc.TabIndex = 1
        Me.Radioinc.TabStop = True
        Me.Radioinc.Text = "G91(INC)"
        Me.Radioinc.UseVisualStyleBackColor = True
        '
        'Radioabs
        '
        Me.Radioabs.AutoSize = True
        Me.Radioabs.Location = New System.Drawing.Point(18, 18)
        Me.Radioabs.Name = "Radioabs"
        Me.Radioabs.Size = New System.Drawing.Size(74, 16)
        Me.Radioabs.TabIndex = 0
        Me.Radioabs.TabStop = True
        Me.Radioabs.Text = "G90(ABS)"
        Me.Radioabs.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(413, 198)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 12)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "ＮＣデータ"
        '
        'rtxt_main
        '
        Me.rtxt_main.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rtxt_main.Location = New System.Drawing.Point(415, 213)
        Me.rtxt_main.Name = "rtxt_main"
        Me.rtxt_main.Size = New System.Drawing.Size(260, 342)
        Me.rtxt_main.TabIndex = 12
        Me.rtxt_main.Text = ""
        Me.rtxt_main.WordWrap = False
        '
        'cmd_calcu
        '
        Me.cmd_calcu.Location = New System.Drawing.Point(416, 568)
        Me.cmd_calcu.Name = "cmd_calcu"
        Me.cmd_calcu.Size = New System.Drawing.Size(62, 23)
        Me.cmd_calcu.TabIndex = 13
        Me.cmd_calcu.Text = "計算"
        Me.cmd_calcu.UseVisualStyleBackColor = True
        '
        'cmd_out
        '
        Me.cmd_out.Location = New System.Drawing.Point(512, 568)
        Me.cmd_out.Name = "cmd_out"
        Me.cmd_out.Size = New System.Drawing.Size(62, 23)
        Me.cmd_out.TabIndex = 14
        Me.cmd_out.Text = "出力"
        Me.cmd_out.UseVisualStyleBackColor = True
        '
        'cmd_fin
        '
        Me.cmd_fin.Location = New System.Drawing.Point(608, 568)
        Me.cmd_fin.Name = "cmd_fin"
        Me.cmd_fin.Size = New System.Drawing.Size(62, 23)
        Me.cmd_fin.TabIndex = 15
        Me.cmd_fin.Text = "終了"
        Me.cmd_fin.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(16, 608)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(506, 40)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "本プログラムの使用によって生じた不利益や損害等につきましては、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "当社は一切の責任を負いかねますのであらかじめご了承ください。"
        '
        'Button_to_Terms_of_service
        '
        Me.Button_to_Terms_of_service.Location = New System.Drawing.Point(552, 616)
        Me.Button_to_Terms_of_service.Name = "Button_to_Terms_of_service"
        Me.Button_to_Terms_of_service.Size = New System.Drawing.Size(120, 24)
        Me.Button_to_Terms_of_service.TabIndex = 17
        Me.Button_to_Terms_of_service.Text = "利用規約"
        Me.Button_to_Terms_of_service.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 656)
        Me.Controls.Add(Me.Button_to_Terms_of_service)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.cmd_fin)
        Me.Controls.Add(Me.cmd_out)
        Me.Controls.Add(Me.cmd_calcu)
        Me.Controls.Add(Me.rtxt_main)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "ねじ切りプログラムＶ2.1"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_hzai As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txt_hukasa As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_pich1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_tool As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmb_mneji As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Radiotu As System.Windows.Forms.RadioButton
    Friend WithEvents Radiotm As System.Windows.Forms.RadioButton
    Friend WithEvents Radiots As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_ae2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_fz2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_kaisu2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_vf2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_rpm2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_hcatch As System.Windows.Forms.TextBox
    Friend WithEvents txt_hrh As System.Windows.Forms.TextBox
    Friend WithEvents txt_ae As System.Windows.Forms.TextBox
    Friend WithEvents txt_fz As System.Windows.Forms.TextBox
    Friend WithEvents txt_kaisu1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_vf1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_rpm1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Radioucut As System.Windows.Forms.RadioButton
    Friend WithEvents Radiodcut As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Radiosub As System.Windows.Forms.RadioButton
    Friend WithEvents Radiomain As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Radiodpe As System.Windows.Forms.RadioButton
    Friend WithEvents Radiodpn As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Radioinc As System.Windows.Forms.RadioButton
    Friend WithEvents Radioabs As System.Windows.Forms.RadioButton
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents rtxt_main As System.Windows.Forms.RichTextBox
    Friend WithEvents cmd_calcu As System.Windows.Forms.Button
    Friend WithEvents cmd_out As System.Windows.Forms.Button
    Friend WithEvents cmd_fin As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button_to_Terms_of_service As System.Windows.Forms.Button

End Class
