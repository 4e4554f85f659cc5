<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton16 = New System.Windows.Forms.RadioButton()
        Me.RadioButton17 = New System.Windows.Forms.RadioButton()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox27 = New System.Windows.Forms.PictureBox()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.PictureBox29 = New System.Windows.Forms.PictureBox()
        Me.PictureBox30 = New System.Windows.Forms.PictureBox()
        Me.PictureBox31 = New System.Windows.Forms.PictureBox()
        Me.PictureBox32 = New System.Windows.Forms.PictureBox()
        Me.PictureBox33 = New System.Windows.Forms.PictureBox()
        Me.PictureBox34 = New System.Windows.Forms.PictureBox()
        Me.PictureBox35 = New System.Windows.Forms.PictureBox()
        Me.PictureBox36 = New System.Windows.Forms.PictureBox()
        Me.PictureBox37 = New System.Windows.Forms.PictureBox()
        Me.PictureBox38 = New System.Windows.Forms.PictureBox()
        Me.PictureBox39 = New System.Windows.Forms.PictureBox()
        Me.PictureBox40 = New System.Windows.Forms.PictureBox()
        Me.PictureBox41 = New System.Windows.Forms.PictureBox()
        Me.PictureBox42 = New System.Windows.Forms.PictureBox()
        Me.PictureBox43 = New System.Windows.Forms.PictureBox()
        Me.PictureBox44 = New System.Windows.Forms.PictureBox()
        Me.PictureBox45 = New System.Windows.Forms.PictureBox()
        Me.PictureBox46 = New System.Windows.Forms.PictureBox()
        Me.PictureBox47 = New System.Windows.Forms.PictureBox()
        Me.PictureBox48 = New System.Windows.Forms.PictureBox()
        Me.PictureBox49 = New System.Windows.Forms.PictureBox()
        Me.PictureBox50 = New System.Windows.Forms.PictureBox()
        Me.PictureBox51 = New System.Windows.Forms.PictureBox()
        Me.PictureBox52 = New System.Windows.Forms.PictureBox()
        Me.PictureBox53 = New System.Windows.Forms.PictureBox()
        Me.PictureBox54 = New System.Windows.Forms.PictureBox()
        Me.PictureBox55 = New System.Windows.Forms.PictureBox()
        Me.PictureBox56 = New System.Windows.Forms.PictureBox()
        Me.PictureBox57 = New System.Windows.Forms.PictureBox()
        Me.PictureBox58 = New System.Windows.Forms.PictureBox()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox59 = New System.Windows.Forms.PictureBox()
        Me.PictureBox60 = New System.Windows.Forms.PictureBox()
        Me.PictureBox61 = New System.Windows.Forms.PictureBox()
        Me.PictureBox62 = New System.Windows.Forms.PictureBox()
        Me.PictureBox63 = New System.Windows.Forms.PictureBox()
        Me.PictureBox64 = New System.Windows.Forms.PictureBox()
        Me.PictureBox65 = New System.Windows.Forms.PictureBox()
        Me.PictureBox66 = New System.Windows.Forms.PictureBox()
        Me.PictureBox67 = New System.Windows.Forms.PictureBox()
        Me.PictureBox68 = New System.Windows.Forms.PictureBox()
        Me.PictureBox69 = New System.Windows.Forms.PictureBox()
        Me.PictureBox70 = New System.Windows.Forms.PictureBox()
        Me.PictureBox71 = New System.Windows.Forms.PictureBox()
        Me.PictureBox72 = New System.Windows.Forms.PictureBox()
        Me.PictureBox73 = New System.Windows.Forms.PictureBox()
        Me.PictureBox74 = New System.Windows.Forms.PictureBox()
        Me.PictureBox75 = New System.Windows.Forms.PictureBox()
        Me.PictureBox76 = New System.Windows.Forms.PictureBox()
        Me.PictureBox77 = New System.Windows.Forms.PictureBox()
        Me.PictureBox78 = New System.Windows.Forms.PictureBox()
        Me.PictureBox79 = New System.Windows.Forms.PictureBox()
        Me.PictureBox80 = New System.Windows.Forms.PictureBox()
        Me.PictureBox81 = New System.Windows.Forms.PictureBox()
        Me.PictureBox82 = New System.Windows.Forms.PictureBox()
        Me.PictureBox83 = New System.Windows.Forms.PictureBox()
        Me.PictureBox84 = New System.Windows.Forms.PictureBox()
        Me.PictureBox85 = New System.Windows.Forms.PictureBox()
        Me.PictureBox86 = New System.Windows.Forms.PictureBox()
        Me.PictureBox87 = New System.Windows.Forms.PictureBox()
        Me.PictureBox88 = New System.Windows.Forms.PictureBox()
        Me.PictureBox89 = New System.Windows.Forms.PictureBox()
        Me.PictureBox90 = New System.Windows.Forms.PictureBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox9
        '
        Me.PictureBox9.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(450, 400)
        Me.PictureBox9.TabIndex = 0
        Me.PictureBox9.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(146, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(600, 330)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PictureBox10)
        Me.TabPage1.Controls.Add(Me.PictureBox11)
        Me.TabPage1.Controls.Add(Me.PictureBox12)
        Me.TabPage1.Controls.Add(Me.PictureBox13)
        Me.TabPage1.Controls.Add(Me.PictureBox14)
        Me.TabPage1.Controls.Add(Me.PictureBox15)
        Me.TabPage1.Controls.Add(Me.PictureBox16)
        Me.TabPage1.Controls.Add(Me.PictureBox17)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.Button12)
        Me.TabPage1.Controls.Add(Me.Button13)
        Me.TabPage1.Controls.Add(Me.TextBox7)
        Me.TabPage1.Controls.Add(Me.Button15)
        Me.TabPage1.Controls.Add(Me.TextBox6)
        Me.TabPage1.Controls.Add(Me.Button16)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Size = New System.Drawing.Size(592, 304)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "印刷"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.RadioButton3)
        Me.TabPage2.Controls.Add(Me.RadioButton4)
        Me.TabPage2.Controls.Add(Me.RadioButton5)
        Me.TabPage2.Controls.Add(Me.RadioButton6)
        Me.TabPage2.Controls.Add(Me.RadioButton7)
        Me.TabPage2.Controls.Add(Me.RadioButton8)
        Me.TabPage2.Controls.Add(Me.RadioButton9)
        Me.TabPage2.Controls.Add(Me.RadioButton10)
        Me.TabPage2.Controls.Add(Me.Button18)
        Me.TabPage2.Controls.Add(Me.Button19)
        Me.TabPage2.Controls.Add(Me.TextBox3)
        Me.TabPage2.Controls.Add(Me.Button20)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Size = New System.Drawing.Size(592, 304)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "縮小"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ListView1)
        Me.TabPage3.Controls.Add(Me.ListView2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Size = New System.Drawing.Size(592, 304)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "情報"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'PictureBox10
        '
        Me.PictureBox10.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(96, 72)
        Me.PictureBox10.TabIndex = 0
        Me.PictureBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'PictureBox11
        '
        Me.PictureBox11.Location = New System.Drawing.Point(108, 6)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(96, 72)
        Me.PictureBox11.TabIndex = 1
        Me.PictureBox11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'PictureBox12
        '
        Me.PictureBox12.Location = New System.Drawing.Point(210, 6)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(96, 72)
        Me.PictureBox12.TabIndex = 2
        Me.PictureBox12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'PictureBox13
        '
        Me.PictureBox13.Location = New System.Drawing.Point(312, 6)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(96, 72)
        Me.PictureBox13.TabIndex = 3
        Me.PictureBox13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'PictureBox14
        '
        Me.PictureBox14.Location = New System.Drawing.Point(6, 84)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(96, 72)
        Me.PictureBox14.TabIndex = 4
        Me.PictureBox14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'PictureBox15
        '
        Me.PictureBox15.Location = New System.Drawing.Point(108, 84)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(96, 72)
        Me.PictureBox15.TabIndex = 5
        Me.PictureBox15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'PictureBox16
        '
        Me.PictureBox16.Location = New System.Drawing.Point(210, 84)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(96, 72)
        Me.PictureBox16.TabIndex = 6
        Me.PictureBox16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'PictureBox17
        '
        Me.PictureBox17.Location = New System.Drawing.Point(312, 84)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(96, 72)
        Me.PictureBox17.TabIndex = 7
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(6, 166)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(96, 26)
        Me.Button10.TabIndex = 8
        Me.Button10.Text = "2コマ印刷"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(108, 166)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(96, 26)
        Me.Button12.TabIndex = 9
        Me.Button12.Text = "3コマ印刷"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(210, 166)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(96, 26)
        Me.Button13.TabIndex = 10
        Me.Button13.Text = "8コマ印刷"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(6, 200)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(96, 19)
        Me.TextBox7.TabIndex = 11
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(108, 198)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(136, 26)
        Me.Button15.TabIndex = 12
        Me.Button15.Text = "選択写真を保存"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(250, 200)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(40, 19)
        Me.TextBox6.TabIndex = 13
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(296, 198)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(136, 26)
        Me.Button16.TabIndex = 14
        Me.Button16.Text = "選択フォルダをクリア"
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(6, 6)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(104, 20)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.Text = "1600x1200"
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(6, 28)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(104, 20)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.Text = "1280x960"
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(6, 50)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(104, 20)
        Me.RadioButton5.TabIndex = 2
        Me.RadioButton5.Text = "1024x768"
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(6, 72)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(104, 20)
        Me.RadioButton6.TabIndex = 3
        Me.RadioButton6.Text = "800x600"
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(116, 6)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(104, 20)
        Me.RadioButton7.TabIndex = 4
        Me.RadioButton7.Text = "640x480"
        '
        'RadioButton8
        '
        Me.RadioButton8.Location = New System.Drawing.Point(116, 28)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(104, 20)
        Me.RadioButton8.TabIndex = 5
        Me.RadioButton8.Text = "400x300"
        '
        'RadioButton9
        '
        Me.RadioButton9.Location = New System.Drawing.Point(116, 50)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(104, 20)
        Me.RadioButton9.TabIndex = 6
        Me.RadioButton9.Text = "320x240"
        '
        'RadioButton10
        '
        Me.RadioButton10.Location = New System.Drawing.Point(116, 72)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(104, 20)
        Me.RadioButton10.TabIndex = 7
        Me.RadioButton10.Text = "160x120"
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(6, 100)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(136, 26)
        Me.Button18.TabIndex = 8
        Me.Button18.Text = "全写真を縮小"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(148, 100)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(136, 26)
        Me.Button19.TabIndex = 9
        Me.Button19.Text = "縮小フォルダをクリア"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(6, 134)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(96, 19)
        Me.TextBox3.TabIndex = 10
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(108, 132)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(136, 26)
        Me.Button20.TabIndex = 11
        Me.Button20.Text = "縮小写真を保存"
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(6, 6)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(280, 280)
        Me.ListView1.TabIndex = 0
        '
        'ListView2
        '
        Me.ListView2.Location = New System.Drawing.Point(292, 6)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(280, 280)
        Me.ListView2.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(3, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(138, 26)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "写真を開く"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "表示No"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(49, 32)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(44, 19)
        Me.TextBox1.TabIndex = 4
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(97, 32)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(44, 19)
        Me.TextBox2.TabIndex = 5
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(3, 56)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(67, 26)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "＜ 前へ"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(74, 56)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(67, 26)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "次へ ＞"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(3, 86)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(138, 20)
        Me.ComboBox1.TabIndex = 8
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(3, 112)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(44, 24)
        Me.Button8.TabIndex = 9
        Me.Button8.Text = "2x2"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(49, 112)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(44, 24)
        Me.Button6.TabIndex = 10
        Me.Button6.Text = "3x3"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(95, 112)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(44, 24)
        Me.Button7.TabIndex = 11
        Me.Button7.Text = "4x4"
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(3, 138)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(44, 24)
        Me.Button21.TabIndex = 12
        Me.Button21.Text = "5x5"
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(49, 138)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(44, 24)
        Me.Button22.TabIndex = 13
        Me.Button22.Text = "6x6"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton14)
        Me.GroupBox1.Controls.Add(Me.RadioButton15)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton16)
        Me.GroupBox1.Controls.Add(Me.RadioButton17)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 166)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(138, 148)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.Text = "マウス操作"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(6, 16)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(128, 20)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "拡大表示"
        '
        'RadioButton14
        '
        Me.RadioButton14.Location = New System.Drawing.Point(6, 37)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(128, 20)
        Me.RadioButton14.TabIndex = 1
        Me.RadioButton14.Text = "右90°回転"
        '
        'RadioButton15
        '
        Me.RadioButton15.Location = New System.Drawing.Point(6, 58)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(128, 20)
        Me.RadioButton15.TabIndex = 2
        Me.RadioButton15.Text = "左90°回転"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(6, 79)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(128, 20)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.Text = "切取り(自由)"
        '
        'RadioButton16
        '
        Me.RadioButton16.Location = New System.Drawing.Point(6, 100)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(128, 20)
        Me.RadioButton16.TabIndex = 4
        Me.RadioButton16.Text = "切取り(正方形)"
        '
        'RadioButton17
        '
        Me.RadioButton17.Location = New System.Drawing.Point(6, 121)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(128, 20)
        Me.RadioButton17.TabIndex = 5
        Me.RadioButton17.Text = "切取り(4:3)"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(3, 318)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(138, 20)
        Me.CheckBox2.TabIndex = 15
        Me.CheckBox2.Text = "拡大表示を保持"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(3, 340)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(138, 20)
        Me.CheckBox1.TabIndex = 16
        Me.CheckBox1.Text = "タグ情報"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton11)
        Me.GroupBox2.Controls.Add(Me.RadioButton12)
        Me.GroupBox2.Controls.Add(Me.RadioButton13)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 364)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(138, 84)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.Text = "取込サイズ"
        '
        'RadioButton11
        '
        Me.RadioButton11.Location = New System.Drawing.Point(6, 16)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(128, 20)
        Me.RadioButton11.TabIndex = 0
        Me.RadioButton11.Text = "元のサイズ"
        '
        'RadioButton12
        '
        Me.RadioButton12.Location = New System.Drawing.Point(6, 37)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(128, 20)
        Me.RadioButton12.TabIndex = 1
        Me.RadioButton12.Text = "1600x1200"
        '
        'RadioButton13
        '
        Me.RadioButton13.Location = New System.Drawing.Point(6, 58)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(128, 20)
        Me.RadioButton13.TabIndex = 2
        Me.RadioButton13.Text = "1024x768"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(3, 454)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(138, 26)
        Me.Button14.TabIndex = 18
        Me.Button14.Text = "印刷枠をクリア"
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(3, 484)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(138, 26)
        Me.Button17.TabIndex = 19
        Me.Button17.Text = "印刷・縮小"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 518)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "ライセンスコード"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(3, 536)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(138, 19)
        Me.TextBox5.TabIndex = 21
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(3, 560)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(138, 26)
        Me.Button9.TabIndex = 22
        Me.Button9.Text = "登録"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(3, 594)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(138, 20)
        Me.LinkLabel1.TabIndex = 23
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(450, 400)
        Me.PictureBox1.TabIndex = 24
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox3.TabIndex = 25
        Me.PictureBox3.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox4.TabIndex = 26
        Me.PictureBox4.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox5.TabIndex = 27
        Me.PictureBox5.Visible = False
        '
        'PictureBox27
        '
        Me.PictureBox27.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox27.TabIndex = 28
        Me.PictureBox27.Visible = False
        '
        'PictureBox28
        '
        Me.PictureBox28.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox28.TabIndex = 29
        Me.PictureBox28.Visible = False
        '
        'PictureBox29
        '
        Me.PictureBox29.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox29.TabIndex = 30
        Me.PictureBox29.Visible = False
        '
        'PictureBox30
        '
        Me.PictureBox30.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox30.TabIndex = 31
        Me.PictureBox30.Visible = False
        '
        'PictureBox31
        '
        Me.PictureBox31.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox31.TabIndex = 32
        Me.PictureBox31.Visible = False
        '
        'PictureBox32
        '
        Me.PictureBox32.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox32.TabIndex = 33
        Me.PictureBox32.Visible = False
        '
        'PictureBox33
        '
        Me.PictureBox33.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox33.TabIndex = 34
        Me.PictureBox33.Visible = False
        '
        'PictureBox34
        '
        Me.PictureBox34.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox34.TabIndex = 35
        Me.PictureBox34.Visible = False
        '
        'PictureBox35
        '
        Me.PictureBox35.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox35.TabIndex = 36
        Me.PictureBox35.Visible = False
        '
        'PictureBox36
        '
        Me.PictureBox36.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox36.TabIndex = 37
        Me.PictureBox36.Visible = False
        '
        'PictureBox37
        '
        Me.PictureBox37.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox37.Name = "PictureBox37"
        Me.PictureBox37.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox37.TabIndex = 38
        Me.PictureBox37.Visible = False
        '
        'PictureBox38
        '
        Me.PictureBox38.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox38.Name = "PictureBox38"
        Me.PictureBox38.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox38.TabIndex = 39
        Me.PictureBox38.Visible = False
        '
        'PictureBox39
        '
        Me.PictureBox39.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox39.Name = "PictureBox39"
        Me.PictureBox39.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox39.TabIndex = 40
        Me.PictureBox39.Visible = False
        '
        'PictureBox40
        '
        Me.PictureBox40.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox40.Name = "PictureBox40"
        Me.PictureBox40.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox40.TabIndex = 41
        Me.PictureBox40.Visible = False
        '
        'PictureBox41
        '
        Me.PictureBox41.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox41.Name = "PictureBox41"
        Me.PictureBox41.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox41.TabIndex = 42
        Me.PictureBox41.Visible = False
        '
        'PictureBox42
        '
        Me.PictureBox42.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox42.Name = "PictureBox42"
        Me.PictureBox42.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox42.TabIndex = 43
        Me.PictureBox42.Visible = False
        '
        'PictureBox43
        '
        Me.PictureBox43.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox43.Name = "PictureBox43"
        Me.PictureBox43.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox43.TabIndex = 44
        Me.PictureBox43.Visible = False
        '
        'PictureBox44
        '
        Me.PictureBox44.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox44.Name = "PictureBox44"
        Me.PictureBox44.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox44.TabIndex = 45
        Me.PictureBox44.Visible = False
        '
        'PictureBox45
        '
        Me.PictureBox45.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox45.Name = "PictureBox45"
        Me.PictureBox45.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox45.TabIndex = 46
        Me.PictureBox45.Visible = False
        '
        'PictureBox46
        '
        Me.PictureBox46.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox46.Name = "PictureBox46"
        Me.PictureBox46.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox46.TabIndex = 47
        Me.PictureBox46.Visible = False
        '
        'PictureBox47
        '
        Me.PictureBox47.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox47.Name = "PictureBox47"
        Me.PictureBox47.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox47.TabIndex = 48
        Me.PictureBox47.Visible = False
        '
        'PictureBox48
        '
        Me.PictureBox48.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox48.Name = "PictureBox48"
        Me.PictureBox48.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox48.TabIndex = 49
        Me.PictureBox48.Visible = False
        '
        'PictureBox49
        '
        Me.PictureBox49.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox49.Name = "PictureBox49"
        Me.PictureBox49.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox49.TabIndex = 50
        Me.PictureBox49.Visible = False
        '
        'PictureBox50
        '
        Me.PictureBox50.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox50.Name = "PictureBox50"
        Me.PictureBox50.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox50.TabIndex = 51
        Me.PictureBox50.Visible = False
        '
        'PictureBox51
        '
        Me.PictureBox51.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox51.Name = "PictureBox51"
        Me.PictureBox51.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox51.TabIndex = 52
        Me.PictureBox51.Visible = False
        '
        'PictureBox52
        '
        Me.PictureBox52.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox52.Name = "PictureBox52"
        Me.PictureBox52.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox52.TabIndex = 53
        Me.PictureBox52.Visible = False
        '
        'PictureBox53
        '
        Me.PictureBox53.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox53.Name = "PictureBox53"
        Me.PictureBox53.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox53.TabIndex = 54
        Me.PictureBox53.Visible = False
        '
        'PictureBox54
        '
        Me.PictureBox54.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox54.Name = "PictureBox54"
        Me.PictureBox54.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox54.TabIndex = 55
        Me.PictureBox54.Visible = False
        '
        'PictureBox55
        '
        Me.PictureBox55.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox55.Name = "PictureBox55"
        Me.PictureBox55.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox55.TabIndex = 56
        Me.PictureBox55.Visible = False
        '
        'PictureBox56
        '
        Me.PictureBox56.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox56.Name = "PictureBox56"
        Me.PictureBox56.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox56.TabIndex = 57
        Me.PictureBox56.Visible = False
        '
        'PictureBox57
        '
        Me.PictureBox57.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox57.Name = "PictureBox57"
        Me.PictureBox57.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox57.TabIndex = 58
        Me.PictureBox57.Visible = False
        '
        'PictureBox58
        '
        Me.PictureBox58.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox58.Name = "PictureBox58"
        Me.PictureBox58.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox58.TabIndex = 59
        Me.PictureBox58.Visible = False
        '
        'PictureBox26
        '
        Me.PictureBox26.Location = New System.Drawing.Point(146, 3)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox26.TabIndex = 60
        Me.PictureBox26.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox2.TabIndex = 61
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox6.TabIndex = 62
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox7.TabIndex = 63
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox8.TabIndex = 64
        '
        'PictureBox59
        '
        Me.PictureBox59.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox59.Name = "PictureBox59"
        Me.PictureBox59.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox59.TabIndex = 65
        '
        'PictureBox60
        '
        Me.PictureBox60.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox60.Name = "PictureBox60"
        Me.PictureBox60.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox60.TabIndex = 66
        '
        'PictureBox61
        '
        Me.PictureBox61.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox61.Name = "PictureBox61"
        Me.PictureBox61.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox61.TabIndex = 67
        '
        'PictureBox62
        '
        Me.PictureBox62.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox62.Name = "PictureBox62"
        Me.PictureBox62.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox62.TabIndex = 68
        '
        'PictureBox63
        '
        Me.PictureBox63.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox63.Name = "PictureBox63"
        Me.PictureBox63.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox63.TabIndex = 69
        '
        'PictureBox64
        '
        Me.PictureBox64.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox64.Name = "PictureBox64"
        Me.PictureBox64.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox64.TabIndex = 70
        '
        'PictureBox65
        '
        Me.PictureBox65.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox65.Name = "PictureBox65"
        Me.PictureBox65.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox65.TabIndex = 71
        '
        'PictureBox66
        '
        Me.PictureBox66.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox66.Name = "PictureBox66"
        Me.PictureBox66.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox66.TabIndex = 72
        '
        'PictureBox67
        '
        Me.PictureBox67.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox67.Name = "PictureBox67"
        Me.PictureBox67.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox67.TabIndex = 73
        '
        'PictureBox68
        '
        Me.PictureBox68.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox68.Name = "PictureBox68"
        Me.PictureBox68.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox68.TabIndex = 74
        '
        'PictureBox69
        '
        Me.PictureBox69.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox69.Name = "PictureBox69"
        Me.PictureBox69.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox69.TabIndex = 75
        '
        'PictureBox70
        '
        Me.PictureBox70.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox70.Name = "PictureBox70"
        Me.PictureBox70.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox70.TabIndex = 76
        '
        'PictureBox71
        '
        Me.PictureBox71.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox71.Name = "PictureBox71"
        Me.PictureBox71.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox71.TabIndex = 77
        '
        'PictureBox72
        '
        Me.PictureBox72.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox72.Name = "PictureBox72"
        Me.PictureBox72.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox72.TabIndex = 78
        '
        'PictureBox73
        '
        Me.PictureBox73.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox73.Name = "PictureBox73"
        Me.PictureBox73.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox73.TabIndex = 79
        '
        'PictureBox74
        '
        Me.PictureBox74.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox74.Name = "PictureBox74"
        Me.PictureBox74.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox74.TabIndex = 80
        '
        'PictureBox75
        '
        Me.PictureBox75.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox75.Name = "PictureBox75"
        Me.PictureBox75.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox75.TabIndex = 81
        '
        'PictureBox76
        '
        Me.PictureBox76.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox76.Name = "PictureBox76"
        Me.PictureBox76.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox76.TabIndex = 82
        '
        'PictureBox77
        '
        Me.PictureBox77.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox77.Name = "PictureBox77"
        Me.PictureBox77.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox77.TabIndex = 83
        '
        'PictureBox78
        '
        Me.PictureBox78.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox78.Name = "PictureBox78"
        Me.PictureBox78.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox78.TabIndex = 84
        '
        'PictureBox79
        '
        Me.PictureBox79.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox79.Name = "PictureBox79"
        Me.PictureBox79.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox79.TabIndex = 85
        '
        'PictureBox80
        '
        Me.PictureBox80.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox80.Name = "PictureBox80"
        Me.PictureBox80.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox80.TabIndex = 86
        '
        'PictureBox81
        '
        Me.PictureBox81.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox81.Name = "PictureBox81"
        Me.PictureBox81.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox81.TabIndex = 87
        '
        'PictureBox82
        '
        Me.PictureBox82.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox82.Name = "PictureBox82"
        Me.PictureBox82.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox82.TabIndex = 88
        '
        'PictureBox83
        '
        Me.PictureBox83.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox83.Name = "PictureBox83"
        Me.PictureBox83.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox83.TabIndex = 89
        '
        'PictureBox84
        '
        Me.PictureBox84.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox84.Name = "PictureBox84"
        Me.PictureBox84.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox84.TabIndex = 90
        '
        'PictureBox85
        '
        Me.PictureBox85.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox85.Name = "PictureBox85"
        Me.PictureBox85.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox85.TabIndex = 91
        '
        'PictureBox86
        '
        Me.PictureBox86.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox86.Name = "PictureBox86"
        Me.PictureBox86.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox86.TabIndex = 92
        '
        'PictureBox87
        '
        Me.PictureBox87.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox87.Name = "PictureBox87"
        Me.PictureBox87.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox87.TabIndex = 93
        '
        'PictureBox88
        '
        Me.PictureBox88.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox88.Name = "PictureBox88"
        Me.PictureBox88.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox88.TabIndex = 94
        '
        'PictureBox89
        '
        Me.PictureBox89.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox89.Name = "PictureBox89"
        Me.PictureBox89.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox89.TabIndex = 95
        '
        'PictureBox90
        '
        Me.PictureBox90.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox90.Name = "PictureBox90"
        Me.PictureBox90.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox90.TabIndex = 96
        '
        'PictureBox18
        '
        Me.PictureBox18.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox18.TabIndex = 97
        '
        'PictureBox19
        '
        Me.PictureBox19.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox19.TabIndex = 98
        '
        'PictureBox20
        '
        Me.PictureBox20.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox20.TabIndex = 99
        '
        'PictureBox21
        '
        Me.PictureBox21.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox21.TabIndex = 100
        '
        'PictureBox22
        '
        Me.PictureBox22.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox22.TabIndex = 101
        '
        'PictureBox23
        '
        Me.PictureBox23.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox23.TabIndex = 102
        '
        'PictureBox24
        '
        Me.PictureBox24.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox24.TabIndex = 103
        '
        'PictureBox25
        '
        Me.PictureBox25.Location = New System.Drawing.Point(2000, 3)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(100, 75)
        Me.PictureBox25.TabIndex = 104
        '
        'FrmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1044, 803)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox27)
        Me.Controls.Add(Me.PictureBox28)
        Me.Controls.Add(Me.PictureBox29)
        Me.Controls.Add(Me.PictureBox30)
        Me.Controls.Add(Me.PictureBox31)
        Me.Controls.Add(Me.PictureBox32)
        Me.Controls.Add(Me.PictureBox33)
        Me.Controls.Add(Me.PictureBox34)
        Me.Controls.Add(Me.PictureBox35)
        Me.Controls.Add(Me.PictureBox36)
        Me.Controls.Add(Me.PictureBox37)
        Me.Controls.Add(Me.PictureBox38)
        Me.Controls.Add(Me.PictureBox39)
        Me.Controls.Add(Me.PictureBox40)
        Me.Controls.Add(Me.PictureBox41)
        Me.Controls.Add(Me.PictureBox42)
        Me.Controls.Add(Me.PictureBox43)
        Me.Controls.Add(Me.PictureBox44)
        Me.Controls.Add(Me.PictureBox45)
        Me.Controls.Add(Me.PictureBox46)
        Me.Controls.Add(Me.PictureBox47)
        Me.Controls.Add(Me.PictureBox48)
        Me.Controls.Add(Me.PictureBox49)
        Me.Controls.Add(Me.PictureBox50)
        Me.Controls.Add(Me.PictureBox51)
        Me.Controls.Add(Me.PictureBox52)
        Me.Controls.Add(Me.PictureBox53)
        Me.Controls.Add(Me.PictureBox54)
        Me.Controls.Add(Me.PictureBox55)
        Me.Controls.Add(Me.PictureBox56)
        Me.Controls.Add(Me.PictureBox57)
        Me.Controls.Add(Me.PictureBox58)
        Me.Controls.Add(Me.PictureBox26)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox59)
        Me.Controls.Add(Me.PictureBox60)
        Me.Controls.Add(Me.PictureBox61)
        Me.Controls.Add(Me.PictureBox62)
        Me.Controls.Add(Me.PictureBox63)
        Me.Controls.Add(Me.PictureBox64)
        Me.Controls.Add(Me.PictureBox65)
        Me.Controls.Add(Me.PictureBox66)
        Me.Controls.Add(Me.PictureBox67)
        Me.Controls.Add(Me.PictureBox68)
        Me.Controls.Add(Me.PictureBox69)
        Me.Controls.Add(Me.PictureBox70)
        Me.Controls.Add(Me.PictureBox71)
        Me.Controls.Add(Me.PictureBox72)
        Me.Controls.Add(Me.PictureBox73)
        Me.Controls.Add(Me.PictureBox74)
        Me.Controls.Add(Me.PictureBox75)
        Me.Controls.Add(Me.PictureBox76)
        Me.Controls.Add(Me.PictureBox77)
        Me.Controls.Add(Me.PictureBox78)
        Me.Controls.Add(Me.PictureBox79)
        Me.Controls.Add(Me.PictureBox80)
        Me.Controls.Add(Me.PictureBox81)
        Me.Controls.Add(Me.PictureBox82)
        Me.Controls.Add(Me.PictureBox83)
        Me.Controls.Add(Me.PictureBox84)
        Me.Controls.Add(Me.PictureBox85)
        Me.Controls.Add(Me.PictureBox86)
        Me.Controls.Add(Me.PictureBox87)
        Me.Controls.Add(Me.PictureBox88)
        Me.Controls.Add(Me.PictureBox89)
        Me.Controls.Add(Me.PictureBox90)
        Me.Controls.Add(Me.PictureBox18)
        Me.Controls.Add(Me.PictureBox19)
        Me.Controls.Add(Me.PictureBox20)
        Me.Controls.Add(Me.PictureBox21)
        Me.Controls.Add(Me.PictureBox22)
        Me.Controls.Add(Me.PictureBox23)
        Me.Controls.Add(Me.PictureBox24)
        Me.Controls.Add(Me.PictureBox25)
        Me.Name = "FrmMain"
        Me.Text = "デジカメ写真の表示・操作"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents PictureBox42 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox43 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox44 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox45 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox46 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox47 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox48 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox49 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox50 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox51 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox52 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox53 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox54 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox55 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox56 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox57 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox58 As System.Windows.Forms.PictureBox
End Class
