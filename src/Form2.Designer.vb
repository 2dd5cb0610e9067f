<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.次にToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.前にWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.最終頁にToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.テキストの出力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.様式の複写ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.リンクToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.IndexList = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.IndexBox = New System.Windows.Forms.RichTextBox()
        Me.TextBox = New System.Windows.Forms.RichTextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.MemoBox = New System.Windows.Forms.RichTextBox()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.テキストの出力ToolStripMenuItem, Me.様式の複写ToolStripMenuItem, Me.リンクToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Size = New System.Drawing.Size(1080, 24)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.TabIndex = 0
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.次にToolStripMenuItem, Me.前にWToolStripMenuItem, Me.最終頁にToolStripMenuItem})
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(32, 20)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "頁"
        '
        '次にToolStripMenuItem
        '
        Me.次にToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.次にToolStripMenuItem.Name = "次にToolStripMenuItem"
        Me.次にToolStripMenuItem.Text = "次に"
        '
        '前にWToolStripMenuItem
        '
        Me.前にWToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.前にWToolStripMenuItem.Name = "前にWToolStripMenuItem"
        Me.前にWToolStripMenuItem.Text = "前に(&W)"
        '
        '最終頁にToolStripMenuItem
        '
        Me.最終頁にToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.最終頁にToolStripMenuItem.Name = "最終頁にToolStripMenuItem"
        Me.最終頁にToolStripMenuItem.Text = "最終頁に"
        '
        'テキストの出力ToolStripMenuItem
        '
        Me.テキストの出力ToolStripMenuItem.Size = New System.Drawing.Size(100, 20)
        Me.テキストの出力ToolStripMenuItem.Name = "テキストの出力ToolStripMenuItem"
        Me.テキストの出力ToolStripMenuItem.Text = "テキストの出力"
        '
        '様式の複写ToolStripMenuItem
        '
        Me.様式の複写ToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.様式の複写ToolStripMenuItem.Name = "様式の複写ToolStripMenuItem"
        Me.様式の複写ToolStripMenuItem.Text = "様式の複写"
        '
        'リンクToolStripMenuItem
        '
        Me.リンクToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.リンクToolStripMenuItem.Name = "リンクToolStripMenuItem"
        Me.リンクToolStripMenuItem.Text = "リンク"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.WebBrowser1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button15)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button16)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button14)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.MemoBox)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button17)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox)
        Me.SplitContainer1.Panel2.Controls.Add(Me.IndexBox)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.IndexList)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckBox3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListBox3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.RadioButton6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.RadioButton2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.RadioButton1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Size = New System.Drawing.Size(1080, 696)
        Me.SplitContainer1.SplitterDistance = 620
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.TabIndex = 1
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(40, 3)
        Me.Button3.Size = New System.Drawing.Size(40, 25)
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "次に"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Location = New System.Drawing.Point(160, 3)
        Me.Panel1.Size = New System.Drawing.Size(300, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 3
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(10, 4)
        Me.TextBox2.Size = New System.Drawing.Size(50, 19)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.Text = "1"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(65, 2)
        Me.Button2.Size = New System.Drawing.Size(40, 25)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "頁へ"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(115, 8)
        Me.Label6.Size = New System.Drawing.Size(120, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "全頁"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(540, 3)
        Me.Button4.Size = New System.Drawing.Size(40, 25)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "前に"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(540, 3)
        Me.Button5.Size = New System.Drawing.Size(40, 25)
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 8
        Me.Button5.Text = "戻る"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(5, 36)
        Me.Button9.Size = New System.Drawing.Size(60, 25)
        Me.Button9.Name = "Button9"
        Me.Button9.TabIndex = 9
        Me.Button9.Text = "GPS"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(5, 36)
        Me.Button14.Size = New System.Drawing.Size(60, 25)
        Me.Button14.Name = "Button14"
        Me.Button14.TabIndex = 10
        Me.Button14.Text = "GPS解除"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(70, 41)
        Me.Label7.Size = New System.Drawing.Size(30, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "緯度"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(100, 38)
        Me.TextBox3.Size = New System.Drawing.Size(120, 19)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.TabIndex = 12
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(225, 36)
        Me.Button7.Size = New System.Drawing.Size(60, 25)
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 13
        Me.Button7.Text = "地図"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(310, 36)
        Me.Button8.Size = New System.Drawing.Size(40, 25)
        Me.Button8.Name = "Button8"
        Me.Button8.TabIndex = 14
        Me.Button8.Text = "終了"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(360, 36)
        Me.Button11.Size = New System.Drawing.Size(75, 25)
        Me.Button11.Name = "Button11"
        Me.Button11.TabIndex = 15
        Me.Button11.Text = "削除"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(360, 36)
        Me.Button12.Size = New System.Drawing.Size(75, 25)
        Me.Button12.Name = "Button12"
        Me.Button12.TabIndex = 16
        Me.Button12.Text = "削除の取消"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(446, 40)
        Me.CheckBox1.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 17
        Me.CheckBox1.Text = "巻末"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(496, 36)
        Me.Button10.Size = New System.Drawing.Size(40, 25)
        Me.Button10.Name = "Button10"
        Me.Button10.TabIndex = 18
        Me.Button10.Text = "本文"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(496, 36)
        Me.Button13.Size = New System.Drawing.Size(40, 25)
        Me.Button13.Name = "Button13"
        Me.Button13.TabIndex = 19
        Me.Button13.Text = "ヘルプ"
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(525, 36)
        Me.Button16.Size = New System.Drawing.Size(30, 25)
        Me.Button16.Name = "Button16"
        Me.Button16.TabIndex = 20
        Me.Button16.Text = "縮小"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(560, 36)
        Me.Button15.Size = New System.Drawing.Size(30, 25)
        Me.Button15.Name = "Button15"
        Me.Button15.TabIndex = 21
        Me.Button15.Text = "拡大"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 66)
        Me.WebBrowser1.Size = New System.Drawing.Size(620, 630)
        Me.WebBrowser1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.TabIndex = 22
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Location = New System.Drawing.Point(0, 66)
        Me.Panel2.Size = New System.Drawing.Size(620, 630)
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 23
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Size = New System.Drawing.Size(620, 630)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.WaitOnLoad = True
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabIndex = 24
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Location = New System.Drawing.Point(0, 66)
        Me.Panel3.Size = New System.Drawing.Size(620, 630)
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Panel3.AutoScroll = True
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 25
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.WaitOnLoad = True
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Size = New System.Drawing.Size(380, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(390, 3)
        Me.Label3.Size = New System.Drawing.Size(60, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Label3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 25)
        Me.Label4.Size = New System.Drawing.Size(55, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "キーワード"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(60, 22)
        Me.TextBox1.Size = New System.Drawing.Size(140, 19)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 30
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(205, 22)
        Me.RadioButton1.Size = New System.Drawing.Size(45, 16)
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabIndex = 31
        Me.RadioButton1.Text = "And"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(250, 22)
        Me.RadioButton2.Size = New System.Drawing.Size(40, 16)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabIndex = 32
        Me.RadioButton2.Text = "Or"
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(290, 22)
        Me.RadioButton6.Size = New System.Drawing.Size(50, 16)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.TabIndex = 33
        Me.RadioButton6.Text = "近傍"
        '
        'ListBox3
        '
        Me.ListBox3.Location = New System.Drawing.Point(345, 18)
        Me.ListBox3.Size = New System.Drawing.Size(105, 36)
        Me.ListBox3.ItemHeight = 16
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.TabIndex = 34
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 44)
        Me.GroupBox1.Size = New System.Drawing.Size(134, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 35
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(4, 12)
        Me.RadioButton3.Size = New System.Drawing.Size(46, 16)
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.TabIndex = 36
        Me.RadioButton3.Text = "Blue"
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(45, 13)
        Me.RadioButton4.Size = New System.Drawing.Size(43, 16)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.TabIndex = 37
        Me.RadioButton4.Text = "Red"
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(90, 13)
        Me.RadioButton5.Size = New System.Drawing.Size(40, 16)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.TabIndex = 38
        Me.RadioButton5.Text = "RGB"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(140, 54)
        Me.TextBox4.Size = New System.Drawing.Size(60, 19)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.TabIndex = 39
        Me.TextBox4.Text = "#RGB"
        '
        'ListBox1
        '
        Me.ListBox1.Items.AddRange(New Object() {"目次", "本文"})
        Me.ListBox1.Location = New System.Drawing.Point(205, 50)
        Me.ListBox1.Size = New System.Drawing.Size(70, 28)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.TabIndex = 40
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(280, 54)
        Me.CheckBox2.Size = New System.Drawing.Size(55, 16)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 41
        Me.CheckBox2.Text = "連続"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(335, 54)
        Me.CheckBox3.Size = New System.Drawing.Size(55, 16)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabIndex = 42
        Me.CheckBox3.Text = "原寸"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(395, 52)
        Me.TextBox5.Size = New System.Drawing.Size(55, 19)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.TabIndex = 43
        '
        'IndexList
        '
        Me.IndexList.Location = New System.Drawing.Point(3, 82)
        Me.IndexList.Size = New System.Drawing.Size(270, 124)
        Me.IndexList.ItemHeight = 16
        Me.IndexList.Name = "IndexList"
        Me.IndexList.TabIndex = 44
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(280, 82)
        Me.Label1.Size = New System.Drawing.Size(80, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "該当頁"
        '
        'ListBox2
        '
        Me.ListBox2.Location = New System.Drawing.Point(280, 96)
        Me.ListBox2.Size = New System.Drawing.Size(80, 112)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.TabIndex = 46
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(365, 82)
        Me.Label5.Size = New System.Drawing.Size(85, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Label5"
        '
        'IndexBox
        '
        Me.IndexBox.Location = New System.Drawing.Point(3, 212)
        Me.IndexBox.Size = New System.Drawing.Size(450, 50)
        Me.IndexBox.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.IndexBox.Name = "IndexBox"
        Me.IndexBox.TabIndex = 48
        '
        'TextBox
        '
        Me.TextBox.Location = New System.Drawing.Point(3, 266)
        Me.TextBox.Size = New System.Drawing.Size(450, 290)
        Me.TextBox.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.TextBox.Name = "TextBox"
        Me.TextBox.TabIndex = 49
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(185, 560)
        Me.Button6.Size = New System.Drawing.Size(80, 25)
        Me.Button6.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 50
        Me.Button6.Text = "書き込み"
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(360, 560)
        Me.Button17.Size = New System.Drawing.Size(80, 25)
        Me.Button17.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Button17.Name = "Button17"
        Me.Button17.TabIndex = 51
        Me.Button17.Text = "全文検索"
        '
        'MemoBox
        '
        Me.MemoBox.Location = New System.Drawing.Point(3, 590)
        Me.MemoBox.Size = New System.Drawing.Size(450, 100)
        Me.MemoBox.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.MemoBox.Name = "MemoBox"
        Me.MemoBox.TabIndex = 52
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1080, 720)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form2"
        Me.Text = "Form2"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
End Class
