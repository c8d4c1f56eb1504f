<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuspiciousDayForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuspiciousDayForm))
        Me.BalloonTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.NextDayArrow = New System.Windows.Forms.Label
        Me.PreviousDayArrow = New System.Windows.Forms.Label
        Me.NextMonthArrow = New System.Windows.Forms.Label
        Me.PreviousMonthArrow = New System.Windows.Forms.Label
        Me.NextYearArrow = New System.Windows.Forms.Label
        Me.PreviousYearArrow = New System.Windows.Forms.Label
        Me.HelpHints = New System.Windows.Forms.HelpProvider
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.Menu_Zeji = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_fenleiZeji = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Jiehunjiri = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_ShierJiehou = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Yuandanyinqing = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_YuandanZhishigan = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_ZhengyueShx = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_SijiJianzi = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Leiming = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Lichun = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Lixia = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Liqiu = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Lidong = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Liushijiazi = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Nianzhan = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Yuezhan = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Rizhan = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Zhantian = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Zhanyun = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Zhanfeng = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Zhanri = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Zhanhong = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Zhanwu = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Zhandian = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_gengduo = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Mianre = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Yantiao = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Erre = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Erming = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Fuming = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Huoyi = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_quanhao = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Yiliu = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Pengti = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Rouzhan = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Xinjing = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Quezao = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zazhan_Denghua = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_ZejiZhishi = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zerifa = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Mingcijsh = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Ershibaxiu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Shizhairi = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_ShezHuanyuan = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Shidianyanluo = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_ShengdanRiqi = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_WangmingAnzang = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_DonggongZeri = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Yinqing = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Jinfujing = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_PengzuBaiji = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Gengduozhishi = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Hunjia = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Shenxiang = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Gongsi = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_XingZao = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Jinzhai = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zhengwuxing = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zeribuzou = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zerikoujue = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Ruliandehu = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Dalianjishi = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Ruoganwuxing = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zhujiawuxing = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Guirenluma = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Bushanxiangzhu = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Shuzaolunyong = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Anzangyonglunyong = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Xiuchu = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Yulisui = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Hunjialunyong = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Zhuquerugong = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Ziliao = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Ziliao_Youzhengbianma = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Sanzijing = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Ziliao_Daodejing = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Ziliao_Sunzibingfa = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Ziliao_Lishijinian1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Ziliao_Lishijinian2 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Ziliao_Zhougong = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_ruanjian = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Liaofan = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi17ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi18ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi19ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi21ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi22ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi23ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi24ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi25ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Wangfengyi26ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Sanshiyinguo = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Xinming = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Ershisixiao = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.JoyGodDirectionLabel = New System.Windows.Forms.Label
        Me.FortuneGodCaption = New System.Windows.Forms.Label
        Me.WealthGodCaption = New System.Windows.Forms.Label
        Me.JoyGodCaption = New System.Windows.Forms.Label
        Me.DirectionsCaption = New System.Windows.Forms.Label
        Me.DatePanel = New System.Windows.Forms.Panel
        Me.YearCaption = New System.Windows.Forms.Label
        Me.MonthCaption = New System.Windows.Forms.Label
        Me.DayCaption = New System.Windows.Forms.Label
        Me.YearBox = New System.Windows.Forms.ComboBox
        Me.MonthBox = New System.Windows.Forms.ComboBox
        Me.DayBox = New System.Windows.Forms.ComboBox
        Me.CalcButton = New System.Windows.Forms.Button
        Me.MonthNotePanel = New System.Windows.Forms.Panel
        Me.MonthNoteLabel = New System.Windows.Forms.Label
        Me.MainMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.DatePanel.SuspendLayout()
        Me.MonthNotePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'NextDayArrow
        '
        Me.NextDayArrow.AutoSize = True
        Me.NextDayArrow.BackColor = System.Drawing.Color.Transparent
        Me.NextDayArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextDayArrow.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NextDayArrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NextDayArrow.Location = New System.Drawing.Point(172, 62)
        Me.NextDayArrow.Name = "Label50"
        Me.NextDayArrow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NextDayArrow.Size = New System.Drawing.Size(26, 22)
        Me.NextDayArrow.TabIndex = 83
        Me.NextDayArrow.Text = "→"
        Me.BalloonTips.SetToolTip(Me.NextDayArrow, "增加日期")
        '
        'PreviousDayArrow
        '
        Me.PreviousDayArrow.AutoSize = True
        Me.PreviousDayArrow.BackColor = System.Drawing.Color.Transparent
        Me.PreviousDayArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviousDayArrow.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PreviousDayArrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PreviousDayArrow.Location = New System.Drawing.Point(144, 62)
        Me.PreviousDayArrow.Name = "Label49"
        Me.PreviousDayArrow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PreviousDayArrow.Size = New System.Drawing.Size(26, 22)
        Me.PreviousDayArrow.TabIndex = 82
        Me.PreviousDayArrow.Text = "←"
        Me.BalloonTips.SetToolTip(Me.PreviousDayArrow, "减少日期")
        '
        'NextMonthArrow
        '
        Me.NextMonthArrow.AutoSize = True
        Me.NextMonthArrow.BackColor = System.Drawing.Color.Transparent
        Me.NextMonthArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextMonthArrow.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NextMonthArrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NextMonthArrow.Location = New System.Drawing.Point(172, 35)
        Me.NextMonthArrow.Name = "Label48"
        Me.NextMonthArrow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NextMonthArrow.Size = New System.Drawing.Size(26, 22)
        Me.NextMonthArrow.TabIndex = 81
        Me.NextMonthArrow.Text = "→"
        Me.BalloonTips.SetToolTip(Me.NextMonthArrow, "增加月份")
        '
        'PreviousMonthArrow
        '
        Me.PreviousMonthArrow.AutoSize = True
        Me.PreviousMonthArrow.BackColor = System.Drawing.Color.Transparent
        Me.PreviousMonthArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviousMonthArrow.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PreviousMonthArrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PreviousMonthArrow.Location = New System.Drawing.Point(144, 35)
        Me.PreviousMonthArrow.Name = "Label47"
        Me.PreviousMonthArrow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PreviousMonthArrow.Size = New System.Drawing.Size(26, 22)
        Me.PreviousMonthArrow.TabIndex = 80
        Me.PreviousMonthArrow.Text = "←"
        Me.BalloonTips.SetToolTip(Me.PreviousMonthArrow, "减少月份")
        '
        'NextYearArrow
        '
        Me.NextYearArrow.AutoSize = True
        Me.NextYearArrow.BackColor = System.Drawing.Color.Transparent
        Me.NextYearArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextYearArrow.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NextYearArrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NextYearArrow.Location = New System.Drawing.Point(172, 7)
        Me.NextYearArrow.Name = "Label46"
        Me.NextYearArrow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NextYearArrow.Size = New System.Drawing.Size(26, 22)
        Me.NextYearArrow.TabIndex = 79
        Me.NextYearArrow.Text = "→"
        Me.BalloonTips.SetToolTip(Me.NextYearArrow, "增加年份")
        '
        'PreviousYearArrow
        '
        Me.PreviousYearArrow.AutoSize = True
        Me.PreviousYearArrow.BackColor = System.Drawing.Color.Transparent
        Me.PreviousYearArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviousYearArrow.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PreviousYearArrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PreviousYearArrow.Location = New System.Drawing.Point(144, 7)
        Me.PreviousYearArrow.Name = "Label45"
        Me.PreviousYearArrow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PreviousYearArrow.Size = New System.Drawing.Size(26, 22)
        Me.PreviousYearArrow.TabIndex = 78
        Me.PreviousYearArrow.Text = "←"
        Me.BalloonTips.SetToolTip(Me.PreviousYearArrow, "减少年份")
        '
        'HelpHints
        '
        Me.HelpHints.HelpNamespace = "Zeji.chm"
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Zeji, Me.Menu_ZejiZhishi, Me.Menu_Ziliao, Me.Menu_ruanjian, Me.MenuItem4})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(584, 25)
        Me.MainMenu.TabIndex = 65
        '
        'Menu_Zeji
        '
        Me.Menu_Zeji.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_fenleiZeji, Me.Menu_Jiehunjiri, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.Menu_Zazhan})
        Me.Menu_Zeji.Name = "Menu_Zeji"
        Me.Menu_Zeji.Size = New System.Drawing.Size(83, 21)
        Me.Menu_Zeji.Text = "分类择吉(&Z)"
        '
        'Menu_fenleiZeji
        '
        Me.Menu_fenleiZeji.Name = "Menu_fenleiZeji"
        Me.Menu_fenleiZeji.Size = New System.Drawing.Size(225, 22)
        Me.Menu_fenleiZeji.Text = "分类择吉"
        '
        'Menu_Jiehunjiri
        '
        Me.Menu_Jiehunjiri.Name = "Menu_Jiehunjiri"
        Me.Menu_Jiehunjiri.Size = New System.Drawing.Size(225, 22)
        Me.Menu_Jiehunjiri.Text = "结婚吉日-玉匣记法"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(225, 22)
        Me.ToolStripMenuItem1.Text = "结婚吉日-洪潮和法"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(225, 22)
        Me.ToolStripMenuItem2.Text = "竖造宅舍-洪潮和法"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(225, 22)
        Me.ToolStripMenuItem3.Text = "安葬宜忌-洪潮和法"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(225, 22)
        Me.ToolStripMenuItem4.Text = "逐月各日时辰定局-洪潮和法"
        '
        'Menu_Zazhan
        '
        Me.Menu_Zazhan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Zazhan_ShierJiehou, Me.Menu_Zazhan_Yuandanyinqing, Me.Menu_Zazhan_YuandanZhishigan, Me.Menu_Zazhan_ZhengyueShx, Me.Menu_Zazhan_SijiJianzi, Me.Menu_Zazhan_Leiming, Me.Menu_Zazhan_Lichun, Me.Menu_Zazhan_Lixia, Me.Menu_Zazhan_Liqiu, Me.Menu_Zazhan_Lidong, Me.Menu_Zazhan_Liushijiazi, Me.Menu_Zazhan_Nianzhan, Me.Menu_Zazhan_Yuezhan, Me.Menu_Zazhan_Rizhan, Me.Menu_Zazhan_Zhantian, Me.Menu_Zazhan_Zhanyun, Me.Menu_Zazhan_Zhanfeng, Me.Menu_Zazhan_Zhanri, Me.Menu_Zazhan_Zhanhong, Me.Menu_Zazhan_Zhanwu, Me.Menu_Zazhan_Zhandian, Me.Menu_Zazhan_gengduo})
        Me.Menu_Zazhan.Name = "Menu_Zazhan"
        Me.Menu_Zazhan.Size = New System.Drawing.Size(225, 22)
        Me.Menu_Zazhan.Text = "杂占"
        '
        'Menu_Zazhan_ShierJiehou
        '
        Me.Menu_Zazhan_ShierJiehou.AutoSize = False
        Me.Menu_Zazhan_ShierJiehou.Name = "Menu_Zazhan_ShierJiehou"
        Me.Menu_Zazhan_ShierJiehou.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_ShierJiehou.Text = "占十二节候丰稔歌"
        '
        'Menu_Zazhan_Yuandanyinqing
        '
        Me.Menu_Zazhan_Yuandanyinqing.AutoSize = False
        Me.Menu_Zazhan_Yuandanyinqing.Name = "Menu_Zazhan_Yuandanyinqing"
        Me.Menu_Zazhan_Yuandanyinqing.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Yuandanyinqing.Text = "占元旦日阴晴"
        '
        'Menu_Zazhan_YuandanZhishigan
        '
        Me.Menu_Zazhan_YuandanZhishigan.AutoSize = False
        Me.Menu_Zazhan_YuandanZhishigan.Name = "Menu_Zazhan_YuandanZhishigan"
        Me.Menu_Zazhan_YuandanZhishigan.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_YuandanZhishigan.Text = "占元旦值十干日"
        '
        'Menu_Zazhan_ZhengyueShx
        '
        Me.Menu_Zazhan_ZhengyueShx.AutoSize = False
        Me.Menu_Zazhan_ZhengyueShx.Name = "Menu_Zazhan_ZhengyueShx"
        Me.Menu_Zazhan_ZhengyueShx.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_ZhengyueShx.Text = "占正月上旬子日"
        '
        'Menu_Zazhan_SijiJianzi
        '
        Me.Menu_Zazhan_SijiJianzi.AutoSize = False
        Me.Menu_Zazhan_SijiJianzi.Name = "Menu_Zazhan_SijiJianzi"
        Me.Menu_Zazhan_SijiJianzi.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_SijiJianzi.Text = "占四季甲子日雨"
        '
        'Menu_Zazhan_Leiming
        '
        Me.Menu_Zazhan_Leiming.AutoSize = False
        Me.Menu_Zazhan_Leiming.Name = "Menu_Zazhan_Leiming"
        Me.Menu_Zazhan_Leiming.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Leiming.Text = "占雷鸣日"
        '
        'Menu_Zazhan_Lichun
        '
        Me.Menu_Zazhan_Lichun.AutoSize = False
        Me.Menu_Zazhan_Lichun.Name = "Menu_Zazhan_Lichun"
        Me.Menu_Zazhan_Lichun.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Lichun.Text = "占立春、春分日"
        '
        'Menu_Zazhan_Lixia
        '
        Me.Menu_Zazhan_Lixia.AutoSize = False
        Me.Menu_Zazhan_Lixia.Name = "Menu_Zazhan_Lixia"
        Me.Menu_Zazhan_Lixia.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Lixia.Text = "占立夏、夏至日"
        '
        'Menu_Zazhan_Liqiu
        '
        Me.Menu_Zazhan_Liqiu.AutoSize = False
        Me.Menu_Zazhan_Liqiu.Name = "Menu_Zazhan_Liqiu"
        Me.Menu_Zazhan_Liqiu.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Liqiu.Text = "占立秋、秋分日"
        '
        'Menu_Zazhan_Lidong
        '
        Me.Menu_Zazhan_Lidong.AutoSize = False
        Me.Menu_Zazhan_Lidong.Name = "Menu_Zazhan_Lidong"
        Me.Menu_Zazhan_Lidong.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Lidong.Text = "占立冬、冬至日"
        '
        'Menu_Zazhan_Liushijiazi
        '
        Me.Menu_Zazhan_Liushijiazi.AutoSize = False
        Me.Menu_Zazhan_Liushijiazi.Name = "Menu_Zazhan_Liushijiazi"
        Me.Menu_Zazhan_Liushijiazi.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Liushijiazi.Text = "占六十甲子日阴晴诀"
        '
        'Menu_Zazhan_Nianzhan
        '
        Me.Menu_Zazhan_Nianzhan.AutoSize = False
        Me.Menu_Zazhan_Nianzhan.Name = "Menu_Zazhan_Nianzhan"
        Me.Menu_Zazhan_Nianzhan.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Nianzhan.Text = "年占"
        '
        'Menu_Zazhan_Yuezhan
        '
        Me.Menu_Zazhan_Yuezhan.AutoSize = False
        Me.Menu_Zazhan_Yuezhan.Name = "Menu_Zazhan_Yuezhan"
        Me.Menu_Zazhan_Yuezhan.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Yuezhan.Text = "月占"
        '
        'Menu_Zazhan_Rizhan
        '
        Me.Menu_Zazhan_Rizhan.AutoSize = False
        Me.Menu_Zazhan_Rizhan.Name = "Menu_Zazhan_Rizhan"
        Me.Menu_Zazhan_Rizhan.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Rizhan.Text = "日占"
        '
        'Menu_Zazhan_Zhantian
        '
        Me.Menu_Zazhan_Zhantian.AutoSize = False
        Me.Menu_Zazhan_Zhantian.Name = "Menu_Zazhan_Zhantian"
        Me.Menu_Zazhan_Zhantian.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Zhantian.Text = "占天"
        '
        'Menu_Zazhan_Zhanyun
        '
        Me.Menu_Zazhan_Zhanyun.AutoSize = False
        Me.Menu_Zazhan_Zhanyun.Name = "Menu_Zazhan_Zhanyun"
        Me.Menu_Zazhan_Zhanyun.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Zhanyun.Text = "占云"
        '
        'Menu_Zazhan_Zhanfeng
        '
        Me.Menu_Zazhan_Zhanfeng.AutoSize = False
        Me.Menu_Zazhan_Zhanfeng.Name = "Menu_Zazhan_Zhanfeng"
        Me.Menu_Zazhan_Zhanfeng.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Zhanfeng.Text = "占风"
        '
        'Menu_Zazhan_Zhanri
        '
        Me.Menu_Zazhan_Zhanri.AutoSize = False
        Me.Menu_Zazhan_Zhanri.Name = "Menu_Zazhan_Zhanri"
        Me.Menu_Zazhan_Zhanri.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Zhanri.Text = "占日"
        '
        'Menu_Zazhan_Zhanhong
        '
        Me.Menu_Zazhan_Zhanhong.AutoSize = False
        Me.Menu_Zazhan_Zhanhong.Name = "Menu_Zazhan_Zhanhong"
        Me.Menu_Zazhan_Zhanhong.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Zhanhong.Text = "占虹"
        '
        'Menu_Zazhan_Zhanwu
        '
        Me.Menu_Zazhan_Zhanwu.AutoSize = False
        Me.Menu_Zazhan_Zhanwu.Name = "Menu_Zazhan_Zhanwu"
        Me.Menu_Zazhan_Zhanwu.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Zhanwu.Text = "占雾"
        '
        'Menu_Zazhan_Zhandian
        '
        Me.Menu_Zazhan_Zhandian.AutoSize = False
        Me.Menu_Zazhan_Zhandian.Name = "Menu_Zazhan_Zhandian"
        Me.Menu_Zazhan_Zhandian.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_Zhandian.Text = "占电"
        '
        'Menu_Zazhan_gengduo
        '
        Me.Menu_Zazhan_gengduo.AutoSize = False
        Me.Menu_Zazhan_gengduo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Zazhan_Mianre, Me.Menu_Zazhan_Yantiao, Me.Menu_Zazhan_Erre, Me.Menu_Zazhan_Erming, Me.Menu_Zazhan_Fuming, Me.Menu_Zazhan_Huoyi, Me.Menu_Zazhan_quanhao, Me.Menu_Zazhan_Yiliu, Me.Menu_Zazhan_Pengti, Me.Menu_Zazhan_Rouzhan, Me.Menu_Zazhan_Xinjing, Me.Menu_Zazhan_Quezao, Me.Menu_Zazhan_Denghua})
        Me.Menu_Zazhan_gengduo.Name = "Menu_Zazhan_gengduo"
        Me.Menu_Zazhan_gengduo.Size = New System.Drawing.Size(178, 20)
        Me.Menu_Zazhan_gengduo.Text = "更多..."
        '
        'Menu_Zazhan_Mianre
        '
        Me.Menu_Zazhan_Mianre.AutoSize = False
        Me.Menu_Zazhan_Mianre.Name = "Menu_Zazhan_Mianre"
        Me.Menu_Zazhan_Mianre.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_Mianre.Text = "占面热"
        '
        'Menu_Zazhan_Yantiao
        '
        Me.Menu_Zazhan_Yantiao.AutoSize = False
        Me.Menu_Zazhan_Yantiao.Name = "Menu_Zazhan_Yantiao"
        Me.Menu_Zazhan_Yantiao.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_Yantiao.Text = "占眼跳"
        '
        'Menu_Zazhan_Erre
        '
        Me.Menu_Zazhan_Erre.AutoSize = False
        Me.Menu_Zazhan_Erre.Name = "Menu_Zazhan_Erre"
        Me.Menu_Zazhan_Erre.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_Erre.Text = "占耳热"
        '
        'Menu_Zazhan_Erming
        '
        Me.Menu_Zazhan_Erming.AutoSize = False
        Me.Menu_Zazhan_Erming.Name = "Menu_Zazhan_Erming"
        Me.Menu_Zazhan_Erming.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_Erming.Text = "占耳鸣"
        '
        'Menu_Zazhan_Fuming
        '
        Me.Menu_Zazhan_Fuming.AutoSize = False
        Me.Menu_Zazhan_Fuming.Name = "Menu_Zazhan_Fuming"
        Me.Menu_Zazhan_Fuming.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_Fuming.Text = "占釜鸣"
        '
        'Menu_Zazhan_Huoyi
        '
        Me.Menu_Zazhan_Huoyi.AutoSize = False
        Me.Menu_Zazhan_Huoyi.Name = "Menu_Zazhan_Huoyi"
        Me.Menu_Zazhan_Huoyi.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_Huoyi.Text = "占火逸"
        '
        'Menu_Zazhan_quanhao
        '
        Me.Menu_Zazhan_quanhao.AutoSize = False
        Me.Menu_Zazhan_quanhao.Name = "Menu_Zazhan_quanhao"
        Me.Menu_Zazhan_quanhao.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_quanhao.Text = "占犬嚎"
        '
        'Menu_Zazhan_Yiliu
        '
        Me.Menu_Zazhan_Yiliu.AutoSize = False
        Me.Menu_Zazhan_Yiliu.Name = "Menu_Zazhan_Yiliu"
        Me.Menu_Zazhan_Yiliu.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_Yiliu.Text = "占衣留"
        '
        'Menu_Zazhan_Pengti
        '
        Me.Menu_Zazhan_Pengti.AutoSize = False
        Me.Menu_Zazhan_Pengti.Name = "Menu_Zazhan_Pengti"
        Me.Menu_Zazhan_Pengti.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_Pengti.Text = "占喷嚏"
        '
        'Menu_Zazhan_Rouzhan
        '
        Me.Menu_Zazhan_Rouzhan.AutoSize = False
        Me.Menu_Zazhan_Rouzhan.Name = "Menu_Zazhan_Rouzhan"
        Me.Menu_Zazhan_Rouzhan.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_Rouzhan.Text = "占肉颤"
        '
        'Menu_Zazhan_Xinjing
        '
        Me.Menu_Zazhan_Xinjing.AutoSize = False
        Me.Menu_Zazhan_Xinjing.Name = "Menu_Zazhan_Xinjing"
        Me.Menu_Zazhan_Xinjing.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_Xinjing.Text = "占心惊"
        '
        'Menu_Zazhan_Quezao
        '
        Me.Menu_Zazhan_Quezao.AutoSize = False
        Me.Menu_Zazhan_Quezao.Name = "Menu_Zazhan_Quezao"
        Me.Menu_Zazhan_Quezao.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_Quezao.Text = "占鹊噪"
        '
        'Menu_Zazhan_Denghua
        '
        Me.Menu_Zazhan_Denghua.AutoSize = False
        Me.Menu_Zazhan_Denghua.Name = "Menu_Zazhan_Denghua"
        Me.Menu_Zazhan_Denghua.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zazhan_Denghua.Text = "占灯花"
        '
        'Menu_ZejiZhishi
        '
        Me.Menu_ZejiZhishi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Zerifa, Me.Menu_Mingcijsh, Me.ToolStripMenuItem5, Me.Menu_Ershibaxiu, Me.ToolStripMenuItem6, Me.Menu_Shizhairi, Me.Menu_ShezHuanyuan, Me.Menu_Shidianyanluo, Me.Menu_ShengdanRiqi, Me.Menu_WangmingAnzang, Me.Menu_DonggongZeri, Me.Menu_Yinqing, Me.Menu_Jinfujing, Me.Menu_PengzuBaiji, Me.Menu_Gengduozhishi})
        Me.Menu_ZejiZhishi.Name = "Menu_ZejiZhishi"
        Me.Menu_ZejiZhishi.Size = New System.Drawing.Size(84, 21)
        Me.Menu_ZejiZhishi.Text = "择吉知识(&X)"
        '
        'Menu_Zerifa
        '
        Me.Menu_Zerifa.Name = "Menu_Zerifa"
        Me.Menu_Zerifa.Size = New System.Drawing.Size(220, 22)
        Me.Menu_Zerifa.Text = "择日之法"
        '
        'Menu_Mingcijsh
        '
        Me.Menu_Mingcijsh.Name = "Menu_Mingcijsh"
        Me.Menu_Mingcijsh.Size = New System.Drawing.Size(220, 22)
        Me.Menu_Mingcijsh.Text = "名词解释"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuItem5.Text = "十二建星吉凶"
        '
        'Menu_Ershibaxiu
        '
        Me.Menu_Ershibaxiu.Name = "Menu_Ershibaxiu"
        Me.Menu_Ershibaxiu.Size = New System.Drawing.Size(220, 22)
        Me.Menu_Ershibaxiu.Text = "二十八宿吉凶"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuItem6.Text = "嫁娶择日之玉历碎金赋"
        '
        'Menu_Shizhairi
        '
        Me.Menu_Shizhairi.Name = "Menu_Shizhairi"
        Me.Menu_Shizhairi.Size = New System.Drawing.Size(220, 22)
        Me.Menu_Shizhairi.Text = "准提十斋日"
        '
        'Menu_ShezHuanyuan
        '
        Me.Menu_ShezHuanyuan.Name = "Menu_ShezHuanyuan"
        Me.Menu_ShezHuanyuan.Size = New System.Drawing.Size(220, 22)
        Me.Menu_ShezHuanyuan.Text = "设斋还原择吉日"
        '
        'Menu_Shidianyanluo
        '
        Me.Menu_Shidianyanluo.Name = "Menu_Shidianyanluo"
        Me.Menu_Shidianyanluo.Size = New System.Drawing.Size(220, 22)
        Me.Menu_Shidianyanluo.Text = "十殿阎罗圣诞日期"
        '
        'Menu_ShengdanRiqi
        '
        Me.Menu_ShengdanRiqi.Name = "Menu_ShengdanRiqi"
        Me.Menu_ShengdanRiqi.Size = New System.Drawing.Size(220, 22)
        Me.Menu_ShengdanRiqi.Text = "三元五腊圣诞日期"
        '
        'Menu_WangmingAnzang
        '
        Me.Menu_WangmingAnzang.Name = "Menu_WangmingAnzang"
        Me.Menu_WangmingAnzang.Size = New System.Drawing.Size(220, 22)
        Me.Menu_WangmingAnzang.Text = "六十甲子亡命安葬山向吉凶"
        '
        'Menu_DonggongZeri
        '
        Me.Menu_DonggongZeri.Name = "Menu_DonggongZeri"
        Me.Menu_DonggongZeri.Size = New System.Drawing.Size(220, 22)
        Me.Menu_DonggongZeri.Text = "董公择日法 "
        '
        'Menu_Yinqing
        '
        Me.Menu_Yinqing.Name = "Menu_Yinqing"
        Me.Menu_Yinqing.Size = New System.Drawing.Size(220, 22)
        Me.Menu_Yinqing.Text = "二十八宿值日占风雨阴晴歌"
        '
        'Menu_Jinfujing
        '
        Me.Menu_Jinfujing.Name = "Menu_Jinfujing"
        Me.Menu_Jinfujing.Size = New System.Drawing.Size(220, 22)
        Me.Menu_Jinfujing.Text = "金符经"
        '
        'Menu_PengzuBaiji
        '
        Me.Menu_PengzuBaiji.Name = "Menu_PengzuBaiji"
        Me.Menu_PengzuBaiji.Size = New System.Drawing.Size(220, 22)
        Me.Menu_PengzuBaiji.Text = "彭祖百忌日歌"
        '
        'Menu_Gengduozhishi
        '
        Me.Menu_Gengduozhishi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Hunjia, Me.Menu_Shenxiang, Me.Menu_Gongsi, Me.Menu_XingZao, Me.Menu_Jinzhai, Me.Menu_Zhengwuxing, Me.Menu_Zeribuzou, Me.Menu_Zerikoujue, Me.Menu_Ruliandehu, Me.Menu_Dalianjishi, Me.Menu_Ruoganwuxing, Me.Menu_Zhujiawuxing, Me.Menu_Guirenluma, Me.Menu_Bushanxiangzhu, Me.Menu_Shuzaolunyong, Me.Menu_Anzangyonglunyong, Me.Menu_Xiuchu, Me.Menu_Yulisui, Me.Menu_Hunjialunyong, Me.Menu_Zhuquerugong})
        Me.Menu_Gengduozhishi.Name = "Menu_Gengduozhishi"
        Me.Menu_Gengduozhishi.Size = New System.Drawing.Size(220, 22)
        Me.Menu_Gengduozhishi.Text = "更多择吉知识"
        '
        'Menu_Hunjia
        '
        Me.Menu_Hunjia.AutoSize = False
        Me.Menu_Hunjia.Name = "Menu_Hunjia"
        Me.Menu_Hunjia.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Hunjia.Text = "嫁娶择日要论"
        '
        'Menu_Shenxiang
        '
        Me.Menu_Shenxiang.AutoSize = False
        Me.Menu_Shenxiang.Name = "Menu_Shenxiang"
        Me.Menu_Shenxiang.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Shenxiang.Text = "神像开光(塑绘)的择日"
        '
        'Menu_Gongsi
        '
        Me.Menu_Gongsi.AutoSize = False
        Me.Menu_Gongsi.Name = "Menu_Gongsi"
        Me.Menu_Gongsi.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Gongsi.Text = "公司（商店）开张的择日"
        '
        'Menu_XingZao
        '
        Me.Menu_XingZao.AutoSize = False
        Me.Menu_XingZao.Name = "Menu_XingZao"
        Me.Menu_XingZao.Size = New System.Drawing.Size(202, 20)
        Me.Menu_XingZao.Text = "兴造动土装修装饰的择日"
        '
        'Menu_Jinzhai
        '
        Me.Menu_Jinzhai.AutoSize = False
        Me.Menu_Jinzhai.Name = "Menu_Jinzhai"
        Me.Menu_Jinzhai.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Jinzhai.Text = "进宅（入宅搬迁）的择日"
        '
        'Menu_Zhengwuxing
        '
        Me.Menu_Zhengwuxing.AutoSize = False
        Me.Menu_Zhengwuxing.Name = "Menu_Zhengwuxing"
        Me.Menu_Zhengwuxing.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Zhengwuxing.Text = "正五行择日法"
        '
        'Menu_Zeribuzou
        '
        Me.Menu_Zeribuzou.AutoSize = False
        Me.Menu_Zeribuzou.Name = "Menu_Zeribuzou"
        Me.Menu_Zeribuzou.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Zeribuzou.Text = "择日步骤"
        '
        'Menu_Zerikoujue
        '
        Me.Menu_Zerikoujue.AutoSize = False
        Me.Menu_Zerikoujue.Name = "Menu_Zerikoujue"
        Me.Menu_Zerikoujue.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Zerikoujue.Text = "风水择日口诀"
        '
        'Menu_Ruliandehu
        '
        Me.Menu_Ruliandehu.AutoSize = False
        Me.Menu_Ruliandehu.Name = "Menu_Ruliandehu"
        Me.Menu_Ruliandehu.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Ruliandehu.Text = "风水择日之入殓安葬的呼"
        '
        'Menu_Dalianjishi
        '
        Me.Menu_Dalianjishi.AutoSize = False
        Me.Menu_Dalianjishi.Name = "Menu_Dalianjishi"
        Me.Menu_Dalianjishi.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Dalianjishi.Text = "风水择日之逐日大殓吉时"
        '
        'Menu_Ruoganwuxing
        '
        Me.Menu_Ruoganwuxing.AutoSize = False
        Me.Menu_Ruoganwuxing.Name = "Menu_Ruoganwuxing"
        Me.Menu_Ruoganwuxing.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Ruoganwuxing.Text = "风水择日之若干五行"
        '
        'Menu_Zhujiawuxing
        '
        Me.Menu_Zhujiawuxing.AutoSize = False
        Me.Menu_Zhujiawuxing.Name = "Menu_Zhujiawuxing"
        Me.Menu_Zhujiawuxing.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Zhujiawuxing.Text = "择日之论诸家五行"
        '
        'Menu_Guirenluma
        '
        Me.Menu_Guirenluma.AutoSize = False
        Me.Menu_Guirenluma.Name = "Menu_Guirenluma"
        Me.Menu_Guirenluma.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Guirenluma.Text = "论风水择日之贵人禄马"
        '
        'Menu_Bushanxiangzhu
        '
        Me.Menu_Bushanxiangzhu.AutoSize = False
        Me.Menu_Bushanxiangzhu.Name = "Menu_Bushanxiangzhu"
        Me.Menu_Bushanxiangzhu.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Bushanxiangzhu.Text = "论风水择日之补山相主"
        '
        'Menu_Shuzaolunyong
        '
        Me.Menu_Shuzaolunyong.AutoSize = False
        Me.Menu_Shuzaolunyong.Name = "Menu_Shuzaolunyong"
        Me.Menu_Shuzaolunyong.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Shuzaolunyong.Text = "风水择日之竖造论用"
        '
        'Menu_Anzangyonglunyong
        '
        Me.Menu_Anzangyonglunyong.AutoSize = False
        Me.Menu_Anzangyonglunyong.Name = "Menu_Anzangyonglunyong"
        Me.Menu_Anzangyonglunyong.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Anzangyonglunyong.Text = "风水择日之安葬论用"
        '
        'Menu_Xiuchu
        '
        Me.Menu_Xiuchu.AutoSize = False
        Me.Menu_Xiuchu.Name = "Menu_Xiuchu"
        Me.Menu_Xiuchu.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Xiuchu.Text = "安灶修厨之择日"
        '
        'Menu_Yulisui
        '
        Me.Menu_Yulisui.AutoSize = False
        Me.Menu_Yulisui.Name = "Menu_Yulisui"
        Me.Menu_Yulisui.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Yulisui.Text = "嫁娶择日之玉历碎金赋"
        '
        'Menu_Hunjialunyong
        '
        Me.Menu_Hunjialunyong.AutoSize = False
        Me.Menu_Hunjialunyong.Name = "Menu_Hunjialunyong"
        Me.Menu_Hunjialunyong.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Hunjialunyong.Text = "择日之嫁娶论用"
        '
        'Menu_Zhuquerugong
        '
        Me.Menu_Zhuquerugong.AutoSize = False
        Me.Menu_Zhuquerugong.Name = "Menu_Zhuquerugong"
        Me.Menu_Zhuquerugong.Size = New System.Drawing.Size(202, 20)
        Me.Menu_Zhuquerugong.Text = "择日之论朱雀入宫"
        '
        'Menu_Ziliao
        '
        Me.Menu_Ziliao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Ziliao_Youzhengbianma, Me.Menu_Sanzijing, Me.Menu_Ziliao_Daodejing, Me.Menu_Ziliao_Sunzibingfa, Me.Menu_Ziliao_Lishijinian1, Me.Menu_Ziliao_Lishijinian2, Me.Menu_Ziliao_Zhougong})
        Me.Menu_Ziliao.Name = "Menu_Ziliao"
        Me.Menu_Ziliao.Size = New System.Drawing.Size(82, 21)
        Me.Menu_Ziliao.Text = "其他资料(&L)"
        '
        'Menu_Ziliao_Youzhengbianma
        '
        Me.Menu_Ziliao_Youzhengbianma.Name = "Menu_Ziliao_Youzhengbianma"
        Me.Menu_Ziliao_Youzhengbianma.Size = New System.Drawing.Size(184, 22)
        Me.Menu_Ziliao_Youzhengbianma.Text = "长话区号、邮政编码"
        '
        'Menu_Sanzijing
        '
        Me.Menu_Sanzijing.Name = "Menu_Sanzijing"
        Me.Menu_Sanzijing.Size = New System.Drawing.Size(184, 22)
        Me.Menu_Sanzijing.Text = "三字经 "
        '
        'Menu_Ziliao_Daodejing
        '
        Me.Menu_Ziliao_Daodejing.Name = "Menu_Ziliao_Daodejing"
        Me.Menu_Ziliao_Daodejing.Size = New System.Drawing.Size(184, 22)
        Me.Menu_Ziliao_Daodejing.Text = "道德经"
        '
        'Menu_Ziliao_Sunzibingfa
        '
        Me.Menu_Ziliao_Sunzibingfa.Name = "Menu_Ziliao_Sunzibingfa"
        Me.Menu_Ziliao_Sunzibingfa.Size = New System.Drawing.Size(184, 22)
        Me.Menu_Ziliao_Sunzibingfa.Text = "孙子兵法"
        '
        'Menu_Ziliao_Lishijinian1
        '
        Me.Menu_Ziliao_Lishijinian1.Name = "Menu_Ziliao_Lishijinian1"
        Me.Menu_Ziliao_Lishijinian1.Size = New System.Drawing.Size(184, 22)
        Me.Menu_Ziliao_Lishijinian1.Text = "历史纪年1"
        '
        'Menu_Ziliao_Lishijinian2
        '
        Me.Menu_Ziliao_Lishijinian2.Name = "Menu_Ziliao_Lishijinian2"
        Me.Menu_Ziliao_Lishijinian2.Size = New System.Drawing.Size(184, 22)
        Me.Menu_Ziliao_Lishijinian2.Text = "历史纪年2"
        '
        'Menu_Ziliao_Zhougong
        '
        Me.Menu_Ziliao_Zhougong.Name = "Menu_Ziliao_Zhougong"
        Me.Menu_Ziliao_Zhougong.Size = New System.Drawing.Size(184, 22)
        Me.Menu_Ziliao_Zhougong.Text = "周公解梦"
        '
        'Menu_ruanjian
        '
        Me.Menu_ruanjian.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Liaofan, Me.ToolStripMenuItem13, Me.Menu_Sanshiyinguo, Me.Menu_Xinming, Me.Menu_Ershisixiao, Me.MenuItem1, Me.MenuItem2, Me.MenuItem3})
        Me.Menu_ruanjian.Name = "Menu_ruanjian"
        Me.Menu_ruanjian.Size = New System.Drawing.Size(72, 21)
        Me.Menu_ruanjian.Text = "造命篇(&X)"
        '
        'Menu_Liaofan
        '
        Me.Menu_Liaofan.Name = "Menu_Liaofan"
        Me.Menu_Liaofan.Size = New System.Drawing.Size(232, 22)
        Me.Menu_Liaofan.Text = "了凡四训(&L)"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Wangfengyi1ToolStripMenuItem, Me.Wangfengyi2ToolStripMenuItem, Me.Wangfengyi3ToolStripMenuItem, Me.Wangfengyi4ToolStripMenuItem, Me.Wangfengyi5ToolStripMenuItem, Me.Wangfengyi6ToolStripMenuItem, Me.Wangfengyi7ToolStripMenuItem, Me.Wangfengyi8ToolStripMenuItem, Me.Wangfengyi9ToolStripMenuItem, Me.Wangfengyi10ToolStripMenuItem, Me.Wangfengyi11ToolStripMenuItem, Me.Wangfengyi12ToolStripMenuItem, Me.Wangfengyi13ToolStripMenuItem, Me.Wangfengyi14ToolStripMenuItem, Me.Wangfengyi15ToolStripMenuItem, Me.Wangfengyi16ToolStripMenuItem, Me.Wangfengyi17ToolStripMenuItem, Me.Wangfengyi18ToolStripMenuItem, Me.Wangfengyi19ToolStripMenuItem, Me.Wangfengyi20ToolStripMenuItem, Me.Wangfengyi21ToolStripMenuItem, Me.Wangfengyi22ToolStripMenuItem, Me.Wangfengyi23ToolStripMenuItem, Me.Wangfengyi24ToolStripMenuItem, Me.Wangfengyi25ToolStripMenuItem, Me.Wangfengyi26ToolStripMenuItem})
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(232, 22)
        Me.ToolStripMenuItem13.Text = "王凤仪言行录"
        '
        'Wangfengyi1ToolStripMenuItem
        '
        Me.Wangfengyi1ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi1ToolStripMenuItem.Name = "Wangfengyi1ToolStripMenuItem"
        Me.Wangfengyi1ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi1ToolStripMenuItem.Text = "王凤仪言行录（序）"
        '
        'Wangfengyi2ToolStripMenuItem
        '
        Me.Wangfengyi2ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi2ToolStripMenuItem.Name = "Wangfengyi2ToolStripMenuItem"
        Me.Wangfengyi2ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi2ToolStripMenuItem.Text = "第一章 童年"
        '
        'Wangfengyi3ToolStripMenuItem
        '
        Me.Wangfengyi3ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi3ToolStripMenuItem.Name = "Wangfengyi3ToolStripMenuItem"
        Me.Wangfengyi3ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi3ToolStripMenuItem.Text = "第二章 佣工"
        '
        'Wangfengyi4ToolStripMenuItem
        '
        Me.Wangfengyi4ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi4ToolStripMenuItem.Name = "Wangfengyi4ToolStripMenuItem"
        Me.Wangfengyi4ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi4ToolStripMenuItem.Text = "第三章 实行"
        '
        'Wangfengyi5ToolStripMenuItem
        '
        Me.Wangfengyi5ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi5ToolStripMenuItem.Name = "Wangfengyi5ToolStripMenuItem"
        Me.Wangfengyi5ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi5ToolStripMenuItem.Text = "第四章 明道"
        '
        'Wangfengyi6ToolStripMenuItem
        '
        Me.Wangfengyi6ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi6ToolStripMenuItem.Name = "Wangfengyi6ToolStripMenuItem"
        Me.Wangfengyi6ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi6ToolStripMenuItem.Text = "第五章 讲病齐家"
        '
        'Wangfengyi7ToolStripMenuItem
        '
        Me.Wangfengyi7ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi7ToolStripMenuItem.Name = "Wangfengyi7ToolStripMenuItem"
        Me.Wangfengyi7ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi7ToolStripMenuItem.Text = "第六章 守墓"
        '
        'Wangfengyi8ToolStripMenuItem
        '
        Me.Wangfengyi8ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi8ToolStripMenuItem.Name = "Wangfengyi8ToolStripMenuItem"
        Me.Wangfengyi8ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi8ToolStripMenuItem.Text = "第七章 度世化人"
        '
        'Wangfengyi9ToolStripMenuItem
        '
        Me.Wangfengyi9ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi9ToolStripMenuItem.Name = "Wangfengyi9ToolStripMenuItem"
        Me.Wangfengyi9ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi9ToolStripMenuItem.Text = "第八章 倡办女学"
        '
        'Wangfengyi10ToolStripMenuItem
        '
        Me.Wangfengyi10ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi10ToolStripMenuItem.Name = "Wangfengyi10ToolStripMenuItem"
        Me.Wangfengyi10ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi10ToolStripMenuItem.Text = "第九章 兴学受挫"
        '
        'Wangfengyi11ToolStripMenuItem
        '
        Me.Wangfengyi11ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi11ToolStripMenuItem.Name = "Wangfengyi11ToolStripMenuItem"
        Me.Wangfengyi11ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi11ToolStripMenuItem.Text = "第十章 讲病兴学"
        '
        'Wangfengyi12ToolStripMenuItem
        '
        Me.Wangfengyi12ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi12ToolStripMenuItem.Name = "Wangfengyi12ToolStripMenuItem"
        Me.Wangfengyi12ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi12ToolStripMenuItem.Text = "第十一章 吉林省兴学"
        '
        'Wangfengyi13ToolStripMenuItem
        '
        Me.Wangfengyi13ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi13ToolStripMenuItem.Name = "Wangfengyi13ToolStripMenuItem"
        Me.Wangfengyi13ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi13ToolStripMenuItem.Text = "第十二章 黑龙江省兴学"
        '
        'Wangfengyi14ToolStripMenuItem
        '
        Me.Wangfengyi14ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi14ToolStripMenuItem.Name = "Wangfengyi14ToolStripMenuItem"
        Me.Wangfengyi14ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi14ToolStripMenuItem.Text = "第十三章 兴学大会"
        '
        'Wangfengyi15ToolStripMenuItem
        '
        Me.Wangfengyi15ToolStripMenuItem.Name = "Wangfengyi15ToolStripMenuItem"
        Me.Wangfengyi15ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.Wangfengyi15ToolStripMenuItem.Text = "第十四章 游行讲演团"
        '
        'Wangfengyi16ToolStripMenuItem
        '
        Me.Wangfengyi16ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi16ToolStripMenuItem.Name = "Wangfengyi16ToolStripMenuItem"
        Me.Wangfengyi16ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi16ToolStripMenuItem.Text = "第十五章 贮金立业"
        '
        'Wangfengyi17ToolStripMenuItem
        '
        Me.Wangfengyi17ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi17ToolStripMenuItem.Name = "Wangfengyi17ToolStripMenuItem"
        Me.Wangfengyi17ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi17ToolStripMenuItem.Text = "第十六章 家庭教育研究大会"
        '
        'Wangfengyi18ToolStripMenuItem
        '
        Me.Wangfengyi18ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi18ToolStripMenuItem.Name = "Wangfengyi18ToolStripMenuItem"
        Me.Wangfengyi18ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi18ToolStripMenuItem.Text = "第十七章 崇俭结婚"
        '
        'Wangfengyi19ToolStripMenuItem
        '
        Me.Wangfengyi19ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi19ToolStripMenuItem.Name = "Wangfengyi19ToolStripMenuItem"
        Me.Wangfengyi19ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi19ToolStripMenuItem.Text = "第十八章 北平万国道德总会"
        '
        'Wangfengyi20ToolStripMenuItem
        '
        Me.Wangfengyi20ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi20ToolStripMenuItem.Name = "Wangfengyi20ToolStripMenuItem"
        Me.Wangfengyi20ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi20ToolStripMenuItem.Text = "第十九章 教人行道"
        '
        'Wangfengyi21ToolStripMenuItem
        '
        Me.Wangfengyi21ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi21ToolStripMenuItem.Name = "Wangfengyi21ToolStripMenuItem"
        Me.Wangfengyi21ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi21ToolStripMenuItem.Text = "第二十章 东北立会"
        '
        'Wangfengyi22ToolStripMenuItem
        '
        Me.Wangfengyi22ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi22ToolStripMenuItem.Name = "Wangfengyi22ToolStripMenuItem"
        Me.Wangfengyi22ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi22ToolStripMenuItem.Text = "第二十一章 游行讲道"
        '
        'Wangfengyi23ToolStripMenuItem
        '
        Me.Wangfengyi23ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi23ToolStripMenuItem.Name = "Wangfengyi23ToolStripMenuItem"
        Me.Wangfengyi23ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi23ToolStripMenuItem.Text = "第二十二章 高级班"
        '
        'Wangfengyi24ToolStripMenuItem
        '
        Me.Wangfengyi24ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi24ToolStripMenuItem.Name = "Wangfengyi24ToolStripMenuItem"
        Me.Wangfengyi24ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi24ToolStripMenuItem.Text = "第二十三章 圣者仪范"
        '
        'Wangfengyi25ToolStripMenuItem
        '
        Me.Wangfengyi25ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi25ToolStripMenuItem.Name = "Wangfengyi25ToolStripMenuItem"
        Me.Wangfengyi25ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi25ToolStripMenuItem.Text = "王凤仪嘉言录1"
        '
        'Wangfengyi26ToolStripMenuItem
        '
        Me.Wangfengyi26ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi26ToolStripMenuItem.Name = "Wangfengyi26ToolStripMenuItem"
        Me.Wangfengyi26ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi26ToolStripMenuItem.Text = "王凤仪嘉言录2"
        '
        'Menu_Sanshiyinguo
        '
        Me.Menu_Sanshiyinguo.Name = "Menu_Sanshiyinguo"
        Me.Menu_Sanshiyinguo.Size = New System.Drawing.Size(232, 22)
        Me.Menu_Sanshiyinguo.Text = "三世因果经(&S)"
        '
        'Menu_Xinming
        '
        Me.Menu_Xinming.Name = "Menu_Xinming"
        Me.Menu_Xinming.Size = New System.Drawing.Size(232, 22)
        Me.Menu_Xinming.Text = "心命歌(&M)"
        '
        'Menu_Ershisixiao
        '
        Me.Menu_Ershisixiao.Name = "Menu_Ershisixiao"
        Me.Menu_Ershisixiao.Size = New System.Drawing.Size(232, 22)
        Me.Menu_Ershisixiao.Text = "二十四孝(&E)"
        '
        'MenuItem1
        '
        Me.MenuItem1.Name = "Menu_Dizigui"
        Me.MenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.MenuItem1.Text = "弟子规(&D)"
        '
        'MenuItem2
        '
        Me.MenuItem2.Name = "Menu_TaishangGy"
        Me.MenuItem2.Size = New System.Drawing.Size(232, 22)
        Me.MenuItem2.Text = "太上感应篇(&T)"
        '
        'MenuItem3
        '
        Me.MenuItem3.Name = "Menu_Gaishanmingyun"
        Me.MenuItem3.Size = New System.Drawing.Size(232, 22)
        Me.MenuItem3.Text = "改善命运的原理与唯一的方法"
        '
        'MenuItem4
        '
        Me.MenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10})
        Me.MenuItem4.Name = "Menu_bangzhu"
        Me.MenuItem4.Size = New System.Drawing.Size(61, 21)
        Me.MenuItem4.Text = "帮助(&H)"
        '
        'MenuItem5
        '
        Me.MenuItem5.Name = "Menu_ruanjianjieshao"
        Me.MenuItem5.Size = New System.Drawing.Size(165, 22)
        Me.MenuItem5.Text = "帮助主题(&H)"
        '
        'MenuItem6
        '
        Me.MenuItem6.Name = "Menu_zhuce"
        Me.MenuItem6.Size = New System.Drawing.Size(165, 22)
        Me.MenuItem6.Text = "注　　册(&R)"
        '
        'MenuItem7
        '
        Me.MenuItem7.Name = "mnu_SetPass"
        Me.MenuItem7.Size = New System.Drawing.Size(165, 22)
        Me.MenuItem7.Text = "设置启动密码(&D)"
        '
        'MenuItem8
        '
        Me.MenuItem8.Name = "mnu_Xuanxiang"
        Me.MenuItem8.Size = New System.Drawing.Size(165, 22)
        Me.MenuItem8.Text = "选项设置(&S)"
        '
        'MenuItem9
        '
        Me.MenuItem9.Name = "Menu_myweb"
        Me.MenuItem9.Size = New System.Drawing.Size(165, 22)
        Me.MenuItem9.Text = "进入主页(&I)"
        '
        'MenuItem10
        '
        Me.MenuItem10.Name = "Menu_about"
        Me.MenuItem10.Size = New System.Drawing.Size(165, 22)
        Me.MenuItem10.Text = "关于择吉程序(&A)"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Picture1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(343, 95)
        Me.Panel1.TabIndex = 67
        Me.Panel1.TabStop = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(161, 70)
        Me.Label1.Name = "Label52"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 20)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "小雪22日17：20"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 70)
        Me.Label2.Name = "Label44"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(113, 20)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "小雪22日17：20"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(263, 49)
        Me.Label3.Name = "Label43"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(69, 20)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "子七 丑八"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(242, 49)
        Me.Label4.Name = "Label42"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(23, 20)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "时"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(205, 49)
        Me.Label5.Name = "Label41"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(37, 20)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "三碧"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(187, 49)
        Me.Label6.Name = "Label40"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(23, 20)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "日"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(149, 49)
        Me.Label7.Name = "Label39"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(37, 20)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "二黑"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(128, 49)
        Me.Label8.Name = "Label38"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(23, 20)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "月"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(89, 49)
        Me.Label9.Name = "Label37"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(37, 20)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "一白"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(68, 49)
        Me.Label10.Name = "Label36"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(23, 20)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "年"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(8, 49)
        Me.Label11.Name = "Label35"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(37, 20)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "九星"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(103, 28)
        Me.Label12.Name = "Label34"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(23, 20)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "娄"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(67, 28)
        Me.Label13.Name = "Label33"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(37, 20)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "月宿"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(219, 28)
        Me.Label14.Name = "Label26"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(23, 20)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "除"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(187, 28)
        Me.Label15.Name = "Label25"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(37, 20)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "日建"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(163, 28)
        Me.Label16.Name = "Label24"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(23, 20)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "娄"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(128, 28)
        Me.Label17.Name = "Label23"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(37, 20)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "日宿"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(263, 28)
        Me.Label18.Name = "Label7"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(51, 20)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "甲子日"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(8, 28)
        Me.Label19.Name = "Label6"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(58, 21)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "星期五"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(187, 4)
        Me.Label20.Name = "Label4"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(135, 20)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "甲申年十二月十六日"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Microsoft YaHei", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(6, 2)
        Me.Label21.Name = "Label5"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(157, 25)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "2004年10月20日"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel2.Location = New System.Drawing.Point(0, 118)
        Me.Panel2.Name = "Picture2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(343, 35)
        Me.Panel2.TabIndex = 68
        Me.Panel2.TabStop = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(166, 8)
        Me.Label22.Name = "Label9"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(53, 12)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "属猪犯冲"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("LiSu", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(8, 0)
        Me.Label23.Name = "Label8"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(75, 29)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "中吉"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(0, 152)
        Me.Panel3.Name = "Picture3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(342, 239)
        Me.Panel3.TabIndex = 69
        Me.Panel3.TabStop = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(74, 170)
        Me.Label24.Name = "Label30"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(263, 64)
        Me.Label24.TabIndex = 39
        Me.Label24.Text = "入学 入学 开市 嫁娶 入学 开市 嫁娶 入学 开市 嫁娶 开市 嫁娶 上官 赴任 出行 立契入学" & _
            " 开市 嫁娶 上官 赴任 出行 立契"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(18, 172)
        Me.Label25.Name = "Label29"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(51, 20)
        Me.Label25.TabIndex = 38
        Me.Label25.Text = "凶煞："
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(74, 64)
        Me.Label26.Name = "Label28"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(264, 43)
        Me.Label26.TabIndex = 37
        Me.Label26.Text = "入学 开市 嫁娶 上官 赴任 出行 立契入学 开市 嫁娶 上官 赴任 出行 立契"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(18, 64)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(51, 20)
        Me.Label27.TabIndex = 36
        Me.Label27.Text = "吉星："
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(74, 109)
        Me.Label28.Name = "Label13"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(264, 62)
        Me.Label28.TabIndex = 20
        Me.Label28.Text = "入学 开市 嫁娶 上官 赴任 出行 立契入学 开市 入学 开市 嫁娶 上官 赴任 出行 立契入学" & _
            " 开市 "
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Red
        Me.Label29.Location = New System.Drawing.Point(74, 2)
        Me.Label29.Name = "Label12"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(264, 61)
        Me.Label29.TabIndex = 19
        Me.Label29.Text = "入学 开市 嫁娶 上官 赴任 出行 立契入学 开市  入学 开市 嫁娶 上官 赴任 出行 立契入学" & _
            " 开市 "
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("LiSu", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(1, 105)
        Me.Label30.Name = "Label11"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(81, 56)
        Me.Label30.TabIndex = 18
        Me.Label30.Text = "忌"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("LiSu", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(2, -3)
        Me.Label31.Name = "Label10"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(81, 56)
        Me.Label31.TabIndex = 17
        Me.Label31.Text = "宜"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel4.Location = New System.Drawing.Point(0, 389)
        Me.Panel4.Name = "Picture4"
        Me.Panel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel4.Size = New System.Drawing.Size(342, 57)
        Me.Panel4.TabIndex = 70
        Me.Panel4.TabStop = True
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Red
        Me.Label32.Location = New System.Drawing.Point(106, 5)
        Me.Label32.Name = "Label15"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(209, 45)
        Me.Label32.TabIndex = 23
        Me.Label32.Text = "西北"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("LiSu", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Red
        Me.Label33.Location = New System.Drawing.Point(10, 7)
        Me.Label33.Name = "Label14"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(87, 35)
        Me.Label33.TabIndex = 22
        Me.Label33.Text = "吉时"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label34)
        Me.Panel5.Controls.Add(Me.Label35)
        Me.Panel5.Controls.Add(Me.Label36)
        Me.Panel5.Controls.Add(Me.Label37)
        Me.Panel5.Controls.Add(Me.JoyGodDirectionLabel)
        Me.Panel5.Controls.Add(Me.FortuneGodCaption)
        Me.Panel5.Controls.Add(Me.WealthGodCaption)
        Me.Panel5.Controls.Add(Me.JoyGodCaption)
        Me.Panel5.Controls.Add(Me.DirectionsCaption)
        Me.Panel5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel5.Location = New System.Drawing.Point(0, 445)
        Me.Panel5.Name = "Picture5"
        Me.Panel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel5.Size = New System.Drawing.Size(342, 85)
        Me.Panel5.TabIndex = 71
        Me.Panel5.TabStop = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Red
        Me.Label34.Location = New System.Drawing.Point(215, 59)
        Me.Label34.Name = "Label32"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(37, 20)
        Me.Label34.TabIndex = 41
        Me.Label34.Text = "正北"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(113, 59)
        Me.Label35.Name = "Label31"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(65, 20)
        Me.Label35.TabIndex = 40
        Me.Label35.Text = "贵神方位"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Red
        Me.Label36.Location = New System.Drawing.Point(215, 40)
        Me.Label36.Name = "Label22"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(37, 20)
        Me.Label36.TabIndex = 31
        Me.Label36.Text = "西北"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Red
        Me.Label37.Location = New System.Drawing.Point(215, 21)
        Me.Label37.Name = "Label21"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(37, 20)
        Me.Label37.TabIndex = 30
        Me.Label37.Text = "西北"
        '
        'JoyGodDirectionLabel
        '
        Me.JoyGodDirectionLabel.AutoSize = True
        Me.JoyGodDirectionLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.JoyGodDirectionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.JoyGodDirectionLabel.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.JoyGodDirectionLabel.ForeColor = System.Drawing.Color.Red
        Me.JoyGodDirectionLabel.Location = New System.Drawing.Point(215, 2)
        Me.JoyGodDirectionLabel.Name = "Label20"
        Me.JoyGodDirectionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.JoyGodDirectionLabel.Size = New System.Drawing.Size(37, 20)
        Me.JoyGodDirectionLabel.TabIndex = 29
        Me.JoyGodDirectionLabel.Text = "西北"
        '
        'FortuneGodCaption
        '
        Me.FortuneGodCaption.AutoSize = True
        Me.FortuneGodCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FortuneGodCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.FortuneGodCaption.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FortuneGodCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FortuneGodCaption.Location = New System.Drawing.Point(113, 40)
        Me.FortuneGodCaption.Name = "Label19"
        Me.FortuneGodCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FortuneGodCaption.Size = New System.Drawing.Size(65, 20)
        Me.FortuneGodCaption.TabIndex = 28
        Me.FortuneGodCaption.Text = "福神方位"
        '
        'WealthGodCaption
        '
        Me.WealthGodCaption.AutoSize = True
        Me.WealthGodCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.WealthGodCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.WealthGodCaption.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.WealthGodCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WealthGodCaption.Location = New System.Drawing.Point(113, 21)
        Me.WealthGodCaption.Name = "Label18"
        Me.WealthGodCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WealthGodCaption.Size = New System.Drawing.Size(65, 20)
        Me.WealthGodCaption.TabIndex = 27
        Me.WealthGodCaption.Text = "财神方位"
        '
        'JoyGodCaption
        '
        Me.JoyGodCaption.AutoSize = True
        Me.JoyGodCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.JoyGodCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.JoyGodCaption.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.JoyGodCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JoyGodCaption.Location = New System.Drawing.Point(113, 2)
        Me.JoyGodCaption.Name = "Label17"
        Me.JoyGodCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.JoyGodCaption.Size = New System.Drawing.Size(65, 20)
        Me.JoyGodCaption.TabIndex = 26
        Me.JoyGodCaption.Text = "喜神方位"
        '
        'DirectionsCaption
        '
        Me.DirectionsCaption.AutoSize = True
        Me.DirectionsCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DirectionsCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.DirectionsCaption.Font = New System.Drawing.Font("LiSu", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DirectionsCaption.ForeColor = System.Drawing.Color.Red
        Me.DirectionsCaption.Location = New System.Drawing.Point(10, 24)
        Me.DirectionsCaption.Name = "Label16"
        Me.DirectionsCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DirectionsCaption.Size = New System.Drawing.Size(89, 35)
        Me.DirectionsCaption.TabIndex = 25
        Me.DirectionsCaption.Text = "吉方"
        '
        'DatePanel
        '
        Me.DatePanel.Controls.Add(Me.YearCaption)
        Me.DatePanel.Controls.Add(Me.MonthCaption)
        Me.DatePanel.Controls.Add(Me.NextDayArrow)
        Me.DatePanel.Controls.Add(Me.DayCaption)
        Me.DatePanel.Controls.Add(Me.PreviousDayArrow)
        Me.DatePanel.Controls.Add(Me.YearBox)
        Me.DatePanel.Controls.Add(Me.NextMonthArrow)
        Me.DatePanel.Controls.Add(Me.MonthBox)
        Me.DatePanel.Controls.Add(Me.PreviousMonthArrow)
        Me.DatePanel.Controls.Add(Me.DayBox)
        Me.DatePanel.Controls.Add(Me.NextYearArrow)
        Me.DatePanel.Controls.Add(Me.CalcButton)
        Me.DatePanel.Controls.Add(Me.PreviousYearArrow)
        Me.DatePanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.DatePanel.Location = New System.Drawing.Point(342, 24)
        Me.DatePanel.Name = "Panel1"
        Me.DatePanel.Size = New System.Drawing.Size(238, 143)
        Me.DatePanel.TabIndex = 72
        '
        'YearCaption
        '
        Me.YearCaption.AutoSize = True
        Me.YearCaption.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.YearCaption.Location = New System.Drawing.Point(30, 9)
        Me.YearCaption.Name = "Label1"
        Me.YearCaption.Size = New System.Drawing.Size(32, 17)
        Me.YearCaption.TabIndex = 71
        Me.YearCaption.Text = "年："
        '
        'MonthCaption
        '
        Me.MonthCaption.AutoSize = True
        Me.MonthCaption.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.MonthCaption.Location = New System.Drawing.Point(30, 38)
        Me.MonthCaption.Name = "Label2"
        Me.MonthCaption.Size = New System.Drawing.Size(32, 17)
        Me.MonthCaption.TabIndex = 72
        Me.MonthCaption.Text = "月："
        '
        'DayCaption
        '
        Me.DayCaption.AutoSize = True
        Me.DayCaption.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.DayCaption.Location = New System.Drawing.Point(30, 65)
        Me.DayCaption.Name = "Label3"
        Me.DayCaption.Size = New System.Drawing.Size(32, 17)
        Me.DayCaption.TabIndex = 66
        Me.DayCaption.Text = "日："
        '
        'YearBox
        '
        Me.YearBox.BackColor = System.Drawing.SystemColors.Window
        Me.YearBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.YearBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.YearBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.YearBox.Location = New System.Drawing.Point(74, 6)
        Me.YearBox.MaxDropDownItems = 31
        Me.YearBox.Name = "Combo1"
        Me.YearBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YearBox.Size = New System.Drawing.Size(63, 25)
        Me.YearBox.TabIndex = 73
        Me.YearBox.Text = "2004"
        '
        'MonthBox
        '
        Me.MonthBox.BackColor = System.Drawing.SystemColors.Window
        Me.MonthBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.MonthBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.MonthBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MonthBox.Location = New System.Drawing.Point(74, 34)
        Me.MonthBox.MaxDropDownItems = 12
        Me.MonthBox.Name = "Combo2"
        Me.MonthBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MonthBox.Size = New System.Drawing.Size(63, 25)
        Me.MonthBox.TabIndex = 74
        Me.MonthBox.Text = "10"
        '
        'DayBox
        '
        Me.DayBox.BackColor = System.Drawing.SystemColors.Window
        Me.DayBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.DayBox.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.DayBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DayBox.Location = New System.Drawing.Point(74, 62)
        Me.DayBox.MaxDropDownItems = 31
        Me.DayBox.Name = "Combo3"
        Me.DayBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DayBox.Size = New System.Drawing.Size(63, 25)
        Me.DayBox.TabIndex = 75
        Me.DayBox.Text = "10"
        '
        'CalcButton
        '
        Me.CalcButton.BackColor = System.Drawing.SystemColors.Control
        Me.CalcButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CalcButton.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.CalcButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CalcButton.Location = New System.Drawing.Point(92, 92)
        Me.CalcButton.Name = "cmdOk"
        Me.CalcButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CalcButton.Size = New System.Drawing.Size(78, 27)
        Me.CalcButton.TabIndex = 76
        Me.CalcButton.Text = "确定"
        Me.CalcButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CalcButton.UseVisualStyleBackColor = False
        '
        'MonthNotePanel
        '
        Me.MonthNotePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MonthNotePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MonthNotePanel.Controls.Add(Me.MonthNoteLabel)
        Me.MonthNotePanel.Cursor = System.Windows.Forms.Cursors.Default
        Me.MonthNotePanel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MonthNotePanel.Location = New System.Drawing.Point(341, 152)
        Me.MonthNotePanel.Name = "Picture6"
        Me.MonthNotePanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MonthNotePanel.Size = New System.Drawing.Size(242, 378)
        Me.MonthNotePanel.TabIndex = 73
        Me.MonthNotePanel.TabStop = True
        '
        'MonthNoteLabel
        '
        Me.MonthNoteLabel.BackColor = System.Drawing.Color.Transparent
        Me.MonthNoteLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.MonthNoteLabel.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.MonthNoteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MonthNoteLabel.Location = New System.Drawing.Point(0, 1)
        Me.MonthNoteLabel.Name = "Label51"
        Me.MonthNoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MonthNoteLabel.Size = New System.Drawing.Size(240, 373)
        Me.MonthNoteLabel.TabIndex = 62
        '
        'AuspiciousDayForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 530)
        Me.Controls.Add(Me.MonthNotePanel)
        Me.Controls.Add(Me.DatePanel)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmZeji"
        Me.HelpHints.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.DatePanel.ResumeLayout(False)
        Me.DatePanel.PerformLayout()
        Me.MonthNotePanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Menu_Zeji As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_fenleiZeji As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Jiehunjiri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_ShierJiehou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Yuandanyinqing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_YuandanZhishigan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_ZhengyueShx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_SijiJianzi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Leiming As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Lichun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Lixia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Liqiu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Lidong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Liushijiazi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Nianzhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Yuezhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Rizhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Zhantian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Zhanyun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Zhanfeng As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Zhanri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Zhanhong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Zhanwu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Zhandian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_gengduo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Mianre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Yantiao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Erre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Erming As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Fuming As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Huoyi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_quanhao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Yiliu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Pengti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Rouzhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Xinjing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Quezao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zazhan_Denghua As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_ZejiZhishi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zerifa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Mingcijsh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ershibaxiu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Shizhairi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_ShezHuanyuan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Shidianyanluo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_ShengdanRiqi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_WangmingAnzang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_DonggongZeri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Yinqing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Jinfujing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_PengzuBaiji As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Gengduozhishi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Hunjia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Shenxiang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Gongsi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_XingZao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Jinzhai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zhengwuxing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zeribuzou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zerikoujue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ruliandehu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Dalianjishi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ruoganwuxing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zhujiawuxing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Guirenluma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Bushanxiangzhu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Shuzaolunyong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Anzangyonglunyong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Xiuchu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Yulisui As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Hunjialunyong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Zhuquerugong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ziliao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ziliao_Youzhengbianma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Sanzijing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ziliao_Daodejing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ziliao_Sunzibingfa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ziliao_Lishijinian1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ziliao_Lishijinian2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ziliao_Zhougong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_ruanjian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Liaofan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi9ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi13ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi14ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi17ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi18ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi19ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi21ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi22ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi23ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi24ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi25ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Wangfengyi26ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Sanshiyinguo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Xinming As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ershisixiao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
End Class
