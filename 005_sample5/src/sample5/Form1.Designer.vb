Namespace Sample5
Partial Class Form1
	Inherits System.Windows.Forms.Form


#Region "Windows フォーム デザイナで生成されたコード "

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	'メモ: 以下のプロシージャは、Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コードエディタを使用して変更しないでください。
	Friend WithEvents tabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents FreeShapeButton As System.Windows.Forms.TabPage
	Friend WithEvents freeShapeButtonChiba As Dalvafen.FreeShapeButton.FreeShapeButton
	Friend WithEvents freeShapeButtonKanagawa As Dalvafen.FreeShapeButton.FreeShapeButton
	Friend WithEvents freeShapeButtonSaitama As Dalvafen.FreeShapeButton.FreeShapeButton
	Friend WithEvents freeShapeButtonTokyo As Dalvafen.FreeShapeButton.FreeShapeButton
	Friend WithEvents freeShapeButtonYamanashi As Dalvafen.FreeShapeButton.FreeShapeButton
	Friend WithEvents FreeShapeCheckBox As System.Windows.Forms.TabPage
	Friend WithEvents freeShapeCheckBoxChiba As Dalvafen.FreeShapeButton.FreeShapeCheckBox
	Friend WithEvents freeShapeCheckBoxKanagawa As Dalvafen.FreeShapeButton.FreeShapeCheckBox
	Friend WithEvents freeShapeCheckBoxSaitama As Dalvafen.FreeShapeButton.FreeShapeCheckBox
	Friend WithEvents freeShapeCheckBoxTokyo As Dalvafen.FreeShapeButton.FreeShapeCheckBox
	Friend WithEvents freeShapeCheckBoxYamanashi As Dalvafen.FreeShapeButton.FreeShapeCheckBox
	Friend WithEvents FreeShapeRadioButton As System.Windows.Forms.TabPage
	Friend WithEvents freeShapeRadioButtonChiba As Dalvafen.FreeShapeButton.FreeShapeRadioButton
	Friend WithEvents freeShapeRadioButtonKanagawa As Dalvafen.FreeShapeButton.FreeShapeRadioButton
	Friend WithEvents freeShapeRadioButtonSaitama As Dalvafen.FreeShapeButton.FreeShapeRadioButton
	Friend WithEvents freeShapeRadioButtonTokyo As Dalvafen.FreeShapeButton.FreeShapeRadioButton
	Friend WithEvents freeShapeRadioButtonYamanashi As Dalvafen.FreeShapeButton.FreeShapeRadioButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
		Me.tabControl1 = New System.Windows.Forms.TabControl()
		Me.FreeShapeButton = New System.Windows.Forms.TabPage()
		Me.freeShapeButtonChiba = New Dalvafen.FreeShapeButton.FreeShapeButton()
		Me.freeShapeButtonKanagawa = New Dalvafen.FreeShapeButton.FreeShapeButton()
		Me.freeShapeButtonSaitama = New Dalvafen.FreeShapeButton.FreeShapeButton()
		Me.freeShapeButtonTokyo = New Dalvafen.FreeShapeButton.FreeShapeButton()
		Me.freeShapeButtonYamanashi = New Dalvafen.FreeShapeButton.FreeShapeButton()
		Me.FreeShapeCheckBox = New System.Windows.Forms.TabPage()
		Me.freeShapeCheckBoxChiba = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
		Me.freeShapeCheckBoxKanagawa = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
		Me.freeShapeCheckBoxSaitama = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
		Me.freeShapeCheckBoxTokyo = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
		Me.freeShapeCheckBoxYamanashi = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
		Me.FreeShapeRadioButton = New System.Windows.Forms.TabPage()
		Me.freeShapeRadioButtonChiba = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
		Me.freeShapeRadioButtonKanagawa = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
		Me.freeShapeRadioButtonSaitama = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
		Me.freeShapeRadioButtonTokyo = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
		Me.freeShapeRadioButtonYamanashi = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
		Me.tabControl1.SuspendLayout()
		Me.FreeShapeButton.SuspendLayout()
		Me.FreeShapeCheckBox.SuspendLayout()
		Me.FreeShapeRadioButton.SuspendLayout()
		Me.SuspendLayout()
		'
		'tabControl1
		'
		Me.tabControl1.Controls.Add(Me.FreeShapeButton)
		Me.tabControl1.Controls.Add(Me.FreeShapeCheckBox)
		Me.tabControl1.Controls.Add(Me.FreeShapeRadioButton)
		Me.tabControl1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.tabControl1.Location = New System.Drawing.Point(7, 6)
		Me.tabControl1.Name = "tabControl1"
		Me.tabControl1.SelectedIndex = 0
		Me.tabControl1.Size = New System.Drawing.Size(504, 345)
		Me.tabControl1.TabIndex = 1
		'
		'FreeShapeButton
		'
		Me.FreeShapeButton.BackgroundImage = CType(resources.GetObject("FreeShapeButton.BackgroundImage"), System.Drawing.Image)
		Me.FreeShapeButton.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.FreeShapeButton.Controls.Add(Me.freeShapeButtonChiba)
		Me.FreeShapeButton.Controls.Add(Me.freeShapeButtonKanagawa)
		Me.FreeShapeButton.Controls.Add(Me.freeShapeButtonSaitama)
		Me.FreeShapeButton.Controls.Add(Me.freeShapeButtonTokyo)
		Me.FreeShapeButton.Controls.Add(Me.freeShapeButtonYamanashi)
		Me.FreeShapeButton.Location = New System.Drawing.Point(4, 24)
		Me.FreeShapeButton.Name = "FreeShapeButton"
		Me.FreeShapeButton.Size = New System.Drawing.Size(496, 317)
		Me.FreeShapeButton.TabIndex = 0
		Me.FreeShapeButton.Text = "FreeShapeButton"
		'
		'freeShapeButtonChiba
		'
		Me.freeShapeButtonChiba.ActiveImage = CType(resources.GetObject("freeShapeButtonChiba.ActiveImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonChiba.FitRegionToStateImage = True
		Me.freeShapeButtonChiba.HoverImage = CType(resources.GetObject("freeShapeButtonChiba.HoverImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonChiba.Location = New System.Drawing.Point(288, 48)
		Me.freeShapeButtonChiba.Name = "freeShapeButtonChiba"
		Me.freeShapeButtonChiba.NormalImage = CType(resources.GetObject("freeShapeButtonChiba.NormalImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonChiba.Size = New System.Drawing.Size(197, 258)
		Me.freeShapeButtonChiba.TabIndex = 9
		Me.freeShapeButtonChiba.ZyxCode = CType(672151440, Long)
		Me.freeShapeButtonChiba.ZyxData = CType(632435104803427328, Long)
		'
		'freeShapeButtonKanagawa
		'
		Me.freeShapeButtonKanagawa.ActiveImage = CType(resources.GetObject("freeShapeButtonKanagawa.ActiveImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonKanagawa.FitRegionToStateImage = True
		Me.freeShapeButtonKanagawa.HoverImage = CType(resources.GetObject("freeShapeButtonKanagawa.HoverImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonKanagawa.Location = New System.Drawing.Point(128, 152)
		Me.freeShapeButtonKanagawa.Name = "freeShapeButtonKanagawa"
		Me.freeShapeButtonKanagawa.NormalImage = CType(resources.GetObject("freeShapeButtonKanagawa.NormalImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonKanagawa.Size = New System.Drawing.Size(168, 106)
		Me.freeShapeButtonKanagawa.TabIndex = 6
		Me.freeShapeButtonKanagawa.ZyxCode = CType(653160422, Long)
		Me.freeShapeButtonKanagawa.ZyxData = CType(632435104805029632, Long)
		'
		'freeShapeButtonSaitama
		'
		Me.freeShapeButtonSaitama.ActiveImage = CType(resources.GetObject("freeShapeButtonSaitama.ActiveImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonSaitama.FitRegionToStateImage = True
		Me.freeShapeButtonSaitama.HoverImage = CType(resources.GetObject("freeShapeButtonSaitama.HoverImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonSaitama.Location = New System.Drawing.Point(104, 8)
		Me.freeShapeButtonSaitama.Name = "freeShapeButtonSaitama"
		Me.freeShapeButtonSaitama.NormalImage = CType(resources.GetObject("freeShapeButtonSaitama.NormalImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonSaitama.Size = New System.Drawing.Size(209, 107)
		Me.freeShapeButtonSaitama.TabIndex = 8
		Me.freeShapeButtonSaitama.ZyxCode = CType(129326075, Long)
		Me.freeShapeButtonSaitama.ZyxData = CType(632435104805530352, Long)
		'
		'freeShapeButtonTokyo
		'
		Me.freeShapeButtonTokyo.ActiveImage = CType(resources.GetObject("freeShapeButtonTokyo.ActiveImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonTokyo.FitRegionToStateImage = True
		Me.freeShapeButtonTokyo.HoverImage = CType(resources.GetObject("freeShapeButtonTokyo.HoverImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonTokyo.Location = New System.Drawing.Point(136, 96)
		Me.freeShapeButtonTokyo.Name = "freeShapeButtonTokyo"
		Me.freeShapeButtonTokyo.NormalImage = CType(resources.GetObject("freeShapeButtonTokyo.NormalImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonTokyo.Size = New System.Drawing.Size(181, 95)
		Me.freeShapeButtonTokyo.TabIndex = 5
		Me.freeShapeButtonTokyo.ZyxCode = CType(154342276, Long)
		Me.freeShapeButtonTokyo.ZyxData = CType(632435104806231360, Long)
		'
		'freeShapeButtonYamanashi
		'
		Me.freeShapeButtonYamanashi.ActiveImage = CType(resources.GetObject("freeShapeButtonYamanashi.ActiveImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonYamanashi.FitRegionToStateImage = True
		Me.freeShapeButtonYamanashi.HoverImage = CType(resources.GetObject("freeShapeButtonYamanashi.HoverImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonYamanashi.Location = New System.Drawing.Point(8, 64)
		Me.freeShapeButtonYamanashi.Name = "freeShapeButtonYamanashi"
		Me.freeShapeButtonYamanashi.NormalImage = CType(resources.GetObject("freeShapeButtonYamanashi.NormalImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonYamanashi.Size = New System.Drawing.Size(174, 183)
		Me.freeShapeButtonYamanashi.TabIndex = 7
		Me.freeShapeButtonYamanashi.ZyxCode = CType(902194564, Long)
		Me.freeShapeButtonYamanashi.ZyxData = CType(632435104806732080, Long)
		'
		'FreeShapeCheckBox
		'
		Me.FreeShapeCheckBox.BackgroundImage = CType(resources.GetObject("FreeShapeCheckBox.BackgroundImage"), System.Drawing.Image)
		Me.FreeShapeCheckBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.FreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBoxChiba)
		Me.FreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBoxKanagawa)
		Me.FreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBoxSaitama)
		Me.FreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBoxTokyo)
		Me.FreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBoxYamanashi)
		Me.FreeShapeCheckBox.Location = New System.Drawing.Point(4, 24)
		Me.FreeShapeCheckBox.Name = "FreeShapeCheckBox"
		Me.FreeShapeCheckBox.Size = New System.Drawing.Size(496, 317)
		Me.FreeShapeCheckBox.TabIndex = 1
		Me.FreeShapeCheckBox.Text = "FreeShapeCheckBox"
		Me.FreeShapeCheckBox.Visible = False
		'
		'freeShapeCheckBoxChiba
		'
		Me.freeShapeCheckBoxChiba.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxChiba.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxChiba.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeCheckBoxChiba.FitRegionToStateImage = True
		Me.freeShapeCheckBoxChiba.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxChiba.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxChiba.Location = New System.Drawing.Point(288, 48)
		Me.freeShapeCheckBoxChiba.Name = "freeShapeCheckBoxChiba"
		Me.freeShapeCheckBoxChiba.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBoxChiba.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxChiba.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxChiba.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxChiba.Size = New System.Drawing.Size(197, 258)
		Me.freeShapeCheckBoxChiba.TabIndex = 9
		Me.freeShapeCheckBoxChiba.ZyxCode = CType(1764265316, Long)
		Me.freeShapeCheckBoxChiba.ZyxData = CType(632435036422763136, Long)
		'
		'freeShapeCheckBoxKanagawa
		'
		Me.freeShapeCheckBoxKanagawa.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxKanagawa.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxKanagawa.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeCheckBoxKanagawa.FitRegionToStateImage = True
		Me.freeShapeCheckBoxKanagawa.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxKanagawa.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxKanagawa.Location = New System.Drawing.Point(128, 152)
		Me.freeShapeCheckBoxKanagawa.Name = "freeShapeCheckBoxKanagawa"
		Me.freeShapeCheckBoxKanagawa.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBoxKanagawa.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxKanagawa.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxKanagawa.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxKanagawa.Size = New System.Drawing.Size(168, 106)
		Me.freeShapeCheckBoxKanagawa.TabIndex = 6
		Me.freeShapeCheckBoxKanagawa.ZyxCode = CType(1380399880, Long)
		Me.freeShapeCheckBoxKanagawa.ZyxData = CType(632435036424665872, Long)
		'
		'freeShapeCheckBoxSaitama
		'
		Me.freeShapeCheckBoxSaitama.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxSaitama.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxSaitama.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeCheckBoxSaitama.FitRegionToStateImage = True
		Me.freeShapeCheckBoxSaitama.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxSaitama.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxSaitama.Location = New System.Drawing.Point(104, 8)
		Me.freeShapeCheckBoxSaitama.Name = "freeShapeCheckBoxSaitama"
		Me.freeShapeCheckBoxSaitama.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBoxSaitama.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxSaitama.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxSaitama.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxSaitama.Size = New System.Drawing.Size(209, 107)
		Me.freeShapeCheckBoxSaitama.TabIndex = 8
		Me.freeShapeCheckBoxSaitama.ZyxCode = CType(57831752, Long)
		Me.freeShapeCheckBoxSaitama.ZyxData = CType(632435036425366880, Long)
		'
		'freeShapeCheckBoxTokyo
		'
		Me.freeShapeCheckBoxTokyo.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxTokyo.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxTokyo.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeCheckBoxTokyo.FitRegionToStateImage = True
		Me.freeShapeCheckBoxTokyo.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxTokyo.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxTokyo.Location = New System.Drawing.Point(136, 96)
		Me.freeShapeCheckBoxTokyo.Name = "freeShapeCheckBoxTokyo"
		Me.freeShapeCheckBoxTokyo.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBoxTokyo.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxTokyo.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxTokyo.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxTokyo.Size = New System.Drawing.Size(181, 95)
		Me.freeShapeCheckBoxTokyo.TabIndex = 5
		Me.freeShapeCheckBoxTokyo.ZyxCode = CType(224074558, Long)
		Me.freeShapeCheckBoxTokyo.ZyxData = CType(632435036426168032, Long)
		'
		'freeShapeCheckBoxYamanashi
		'
		Me.freeShapeCheckBoxYamanashi.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxYamanashi.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxYamanashi.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeCheckBoxYamanashi.FitRegionToStateImage = True
		Me.freeShapeCheckBoxYamanashi.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxYamanashi.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxYamanashi.Location = New System.Drawing.Point(8, 64)
		Me.freeShapeCheckBoxYamanashi.Name = "freeShapeCheckBoxYamanashi"
		Me.freeShapeCheckBoxYamanashi.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBoxYamanashi.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxYamanashi.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxYamanashi.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxYamanashi.Size = New System.Drawing.Size(174, 183)
		Me.freeShapeCheckBoxYamanashi.TabIndex = 7
		Me.freeShapeCheckBoxYamanashi.ZyxCode = CType(566686122, Long)
		Me.freeShapeCheckBoxYamanashi.ZyxData = CType(632435036426768896, Long)
		'
		'FreeShapeRadioButton
		'
		Me.FreeShapeRadioButton.BackgroundImage = CType(resources.GetObject("FreeShapeRadioButton.BackgroundImage"), System.Drawing.Image)
		Me.FreeShapeRadioButton.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.FreeShapeRadioButton.Controls.Add(Me.freeShapeRadioButtonChiba)
		Me.FreeShapeRadioButton.Controls.Add(Me.freeShapeRadioButtonKanagawa)
		Me.FreeShapeRadioButton.Controls.Add(Me.freeShapeRadioButtonSaitama)
		Me.FreeShapeRadioButton.Controls.Add(Me.freeShapeRadioButtonTokyo)
		Me.FreeShapeRadioButton.Controls.Add(Me.freeShapeRadioButtonYamanashi)
		Me.FreeShapeRadioButton.Location = New System.Drawing.Point(4, 24)
		Me.FreeShapeRadioButton.Name = "FreeShapeRadioButton"
		Me.FreeShapeRadioButton.Size = New System.Drawing.Size(496, 317)
		Me.FreeShapeRadioButton.TabIndex = 2
		Me.FreeShapeRadioButton.Text = "FreeShapeRadioButton"
		Me.FreeShapeRadioButton.Visible = False
		'
		'freeShapeRadioButtonChiba
		'
		Me.freeShapeRadioButtonChiba.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonChiba.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonChiba.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeRadioButtonChiba.FitRegionToStateImage = True
		Me.freeShapeRadioButtonChiba.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonChiba.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonChiba.Location = New System.Drawing.Point(288, 48)
		Me.freeShapeRadioButtonChiba.Name = "freeShapeRadioButtonChiba"
		Me.freeShapeRadioButtonChiba.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButtonChiba.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonChiba.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonChiba.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonChiba.Size = New System.Drawing.Size(197, 258)
		Me.freeShapeRadioButtonChiba.TabIndex = 9
		Me.freeShapeRadioButtonChiba.ZyxCode = CType(1770874820, Long)
		Me.freeShapeRadioButtonChiba.ZyxData = CType(632435036429372640, Long)
		'
		'freeShapeRadioButtonKanagawa
		'
		Me.freeShapeRadioButtonKanagawa.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonKanagawa.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonKanagawa.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeRadioButtonKanagawa.FitRegionToStateImage = True
		Me.freeShapeRadioButtonKanagawa.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonKanagawa.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonKanagawa.Location = New System.Drawing.Point(128, 152)
		Me.freeShapeRadioButtonKanagawa.Name = "freeShapeRadioButtonKanagawa"
		Me.freeShapeRadioButtonKanagawa.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButtonKanagawa.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonKanagawa.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonKanagawa.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonKanagawa.Size = New System.Drawing.Size(168, 106)
		Me.freeShapeRadioButtonKanagawa.TabIndex = 6
		Me.freeShapeRadioButtonKanagawa.ZyxCode = CType(1387009384, Long)
		Me.freeShapeRadioButtonKanagawa.ZyxData = CType(632435036431275376, Long)
		'
		'freeShapeRadioButtonSaitama
		'
		Me.freeShapeRadioButtonSaitama.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonSaitama.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonSaitama.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeRadioButtonSaitama.FitRegionToStateImage = True
		Me.freeShapeRadioButtonSaitama.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonSaitama.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonSaitama.Location = New System.Drawing.Point(104, 8)
		Me.freeShapeRadioButtonSaitama.Name = "freeShapeRadioButtonSaitama"
		Me.freeShapeRadioButtonSaitama.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButtonSaitama.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonSaitama.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonSaitama.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonSaitama.Size = New System.Drawing.Size(209, 107)
		Me.freeShapeRadioButtonSaitama.TabIndex = 8
		Me.freeShapeRadioButtonSaitama.ZyxCode = CType(64341112, Long)
		Me.freeShapeRadioButtonSaitama.ZyxData = CType(632435036431876240, Long)
		'
		'freeShapeRadioButtonTokyo
		'
		Me.freeShapeRadioButtonTokyo.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonTokyo.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonTokyo.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeRadioButtonTokyo.FitRegionToStateImage = True
		Me.freeShapeRadioButtonTokyo.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonTokyo.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonTokyo.Location = New System.Drawing.Point(136, 96)
		Me.freeShapeRadioButtonTokyo.Name = "freeShapeRadioButtonTokyo"
		Me.freeShapeRadioButtonTokyo.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButtonTokyo.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonTokyo.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonTokyo.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonTokyo.Size = New System.Drawing.Size(181, 95)
		Me.freeShapeRadioButtonTokyo.TabIndex = 5
		Me.freeShapeRadioButtonTokyo.ZyxCode = CType(230684062, Long)
		Me.freeShapeRadioButtonTokyo.ZyxData = CType(632435036432777536, Long)
		'
		'freeShapeRadioButtonYamanashi
		'
		Me.freeShapeRadioButtonYamanashi.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonYamanashi.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonYamanashi.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeRadioButtonYamanashi.FitRegionToStateImage = True
		Me.freeShapeRadioButtonYamanashi.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonYamanashi.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonYamanashi.Location = New System.Drawing.Point(8, 64)
		Me.freeShapeRadioButtonYamanashi.Name = "freeShapeRadioButtonYamanashi"
		Me.freeShapeRadioButtonYamanashi.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButtonYamanashi.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonYamanashi.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonYamanashi.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonYamanashi.Size = New System.Drawing.Size(174, 183)
		Me.freeShapeRadioButtonYamanashi.TabIndex = 7
		Me.freeShapeRadioButtonYamanashi.ZyxCode = CType(573295626, Long)
		Me.freeShapeRadioButtonYamanashi.ZyxData = CType(632435036433378400, Long)
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(518, 357)
		Me.Controls.Add(Me.tabControl1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form1"
		Me.Text = "FreeShapeButton Sample5"
		Me.tabControl1.ResumeLayout(False)
		Me.FreeShapeButton.ResumeLayout(False)
		Me.FreeShapeCheckBox.ResumeLayout(False)
		Me.FreeShapeRadioButton.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
End Namespace
