Partial Public Class Form1
	Inherits System.Windows.Forms.Form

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

	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタは使用しないでください。
	Friend WithEvents freeShapeRadioButtonDo As Dalvafen.FreeShapeButton.FreeShapeRadioButton
	Friend WithEvents freeShapeRadioButtonTsu As Dalvafen.FreeShapeButton.FreeShapeRadioButton
	Friend WithEvents groupBoxRadioButton As System.Windows.Forms.GroupBox
	Friend WithEvents freeShapeRadioButtonRa As Dalvafen.FreeShapeButton.FreeShapeRadioButton
	Friend WithEvents freeShapeRadioButtonMu As Dalvafen.FreeShapeButton.FreeShapeRadioButton
	Friend WithEvents freeShapeRadioButtonKo As Dalvafen.FreeShapeButton.FreeShapeRadioButton
	Friend WithEvents groupBoxFreeShapeCheckBox As System.Windows.Forms.GroupBox
	Friend WithEvents freeShapeCheckBoxDo As Dalvafen.FreeShapeButton.FreeShapeCheckBox
	Friend WithEvents freeShapeCheckBoxTsu As Dalvafen.FreeShapeButton.FreeShapeCheckBox
	Friend WithEvents freeShapeCheckBoxRa As Dalvafen.FreeShapeButton.FreeShapeCheckBox
	Friend WithEvents freeShapeCheckBoxMu As Dalvafen.FreeShapeButton.FreeShapeCheckBox
	Friend WithEvents freeShapeCheckBoxKo As Dalvafen.FreeShapeButton.FreeShapeCheckBox
	Friend WithEvents groupBoxFreeShapeButton As System.Windows.Forms.GroupBox
	Friend WithEvents freeShapeButtonDalvafen As Dalvafen.FreeShapeButton.FreeShapeButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me.checkBoxFitRegionToStateImage = New System.Windows.Forms.CheckBox()
		Me.freeShapeRadioButtonDo = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
		Me.freeShapeRadioButtonTsu = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
		Me.groupBoxRadioButton = New System.Windows.Forms.GroupBox()
		Me.freeShapeRadioButtonRa = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
		Me.freeShapeRadioButtonMu = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
		Me.freeShapeRadioButtonKo = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
		Me.groupBoxFreeShapeCheckBox = New System.Windows.Forms.GroupBox()
		Me.freeShapeCheckBoxDo = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
		Me.freeShapeCheckBoxTsu = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
		Me.freeShapeCheckBoxRa = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
		Me.freeShapeCheckBoxMu = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
		Me.freeShapeCheckBoxKo = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
		Me.groupBoxFreeShapeButton = New System.Windows.Forms.GroupBox()
		Me.freeShapeButtonDalvafen = New Dalvafen.FreeShapeButton.FreeShapeButton()
		Me.groupBoxRadioButton.SuspendLayout()
		Me.groupBoxFreeShapeCheckBox.SuspendLayout()
		Me.groupBoxFreeShapeButton.SuspendLayout()
		Me.SuspendLayout()
		' 
		'checkBoxFitRegionToStateImage
		' 
		Me.checkBoxFitRegionToStateImage.Location = New System.Drawing.Point(24, 7)
		Me.checkBoxFitRegionToStateImage.Name = "checkBoxFitRegionToStateImage"
		Me.checkBoxFitRegionToStateImage.Size = New System.Drawing.Size(176, 24)
		Me.checkBoxFitRegionToStateImage.TabIndex = 12
		Me.checkBoxFitRegionToStateImage.Text = "FitRegionToStateImage"
		' 
		'freeShapeRadioButtonDo
		' 
		Me.freeShapeRadioButtonDo.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonDo.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonDo.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeRadioButtonDo.BackColor = System.Drawing.Color.White
		Me.freeShapeRadioButtonDo.Cursor = System.Windows.Forms.Cursors.Hand
		Me.freeShapeRadioButtonDo.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonDo.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonDo.Location = New System.Drawing.Point(205, 16)
		Me.freeShapeRadioButtonDo.Name = "freeShapeRadioButtonDo"
		Me.freeShapeRadioButtonDo.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButtonDo.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonDo.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonDo.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonDo.Size = New System.Drawing.Size(47, 45)
		Me.freeShapeRadioButtonDo.TabIndex = 4
		Me.freeShapeRadioButtonDo.UseVisualStyleBackColor = False
		Me.freeShapeRadioButtonDo.ZyxCode = 282963616
		Me.freeShapeRadioButtonDo.ZyxData = 632708052910092736L
		' 
		'freeShapeRadioButtonTsu
		' 
		Me.freeShapeRadioButtonTsu.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonTsu.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonTsu.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeRadioButtonTsu.BackColor = System.Drawing.Color.White
		Me.freeShapeRadioButtonTsu.Cursor = System.Windows.Forms.Cursors.Hand
		Me.freeShapeRadioButtonTsu.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonTsu.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonTsu.Location = New System.Drawing.Point(155, 16)
		Me.freeShapeRadioButtonTsu.Name = "freeShapeRadioButtonTsu"
		Me.freeShapeRadioButtonTsu.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButtonTsu.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonTsu.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonTsu.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonTsu.Size = New System.Drawing.Size(49, 45)
		Me.freeShapeRadioButtonTsu.TabIndex = 3
		Me.freeShapeRadioButtonTsu.UseVisualStyleBackColor = False
		Me.freeShapeRadioButtonTsu.ZyxCode = 370486028
		Me.freeShapeRadioButtonTsu.ZyxData = 632708052910192880L
		' 
		'groupBoxRadioButton
		' 
		Me.groupBoxRadioButton.Controls.Add(Me.freeShapeRadioButtonDo)
		Me.groupBoxRadioButton.Controls.Add(Me.freeShapeRadioButtonTsu)
		Me.groupBoxRadioButton.Controls.Add(Me.freeShapeRadioButtonRa)
		Me.groupBoxRadioButton.Controls.Add(Me.freeShapeRadioButtonMu)
		Me.groupBoxRadioButton.Controls.Add(Me.freeShapeRadioButtonKo)
		Me.groupBoxRadioButton.Location = New System.Drawing.Point(24, 189)
		Me.groupBoxRadioButton.Name = "groupBoxRadioButton"
		Me.groupBoxRadioButton.Size = New System.Drawing.Size(264, 72)
		Me.groupBoxRadioButton.TabIndex = 18
		Me.groupBoxRadioButton.TabStop = False
		Me.groupBoxRadioButton.Text = "FreeShapeRadioButton"
		' 
		'freeShapeRadioButtonRa
		' 
		Me.freeShapeRadioButtonRa.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonRa.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonRa.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeRadioButtonRa.BackColor = System.Drawing.Color.White
		Me.freeShapeRadioButtonRa.Cursor = System.Windows.Forms.Cursors.Hand
		Me.freeShapeRadioButtonRa.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonRa.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonRa.Location = New System.Drawing.Point(108, 16)
		Me.freeShapeRadioButtonRa.Name = "freeShapeRadioButtonRa"
		Me.freeShapeRadioButtonRa.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButtonRa.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonRa.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonRa.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonRa.Size = New System.Drawing.Size(46, 45)
		Me.freeShapeRadioButtonRa.TabIndex = 2
		Me.freeShapeRadioButtonRa.UseVisualStyleBackColor = False
		Me.freeShapeRadioButtonRa.ZyxCode = 523343606
		Me.freeShapeRadioButtonRa.ZyxData = 632708052910293024L
		' 
		'freeShapeRadioButtonMu
		' 
		Me.freeShapeRadioButtonMu.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonMu.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonMu.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeRadioButtonMu.BackColor = System.Drawing.Color.White
		Me.freeShapeRadioButtonMu.Cursor = System.Windows.Forms.Cursors.Hand
		Me.freeShapeRadioButtonMu.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonMu.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonMu.Location = New System.Drawing.Point(49, 16)
		Me.freeShapeRadioButtonMu.Name = "freeShapeRadioButtonMu"
		Me.freeShapeRadioButtonMu.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButtonMu.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonMu.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonMu.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonMu.Size = New System.Drawing.Size(58, 45)
		Me.freeShapeRadioButtonMu.TabIndex = 1
		Me.freeShapeRadioButtonMu.UseVisualStyleBackColor = False
		Me.freeShapeRadioButtonMu.ZyxCode = 657889113
		Me.freeShapeRadioButtonMu.ZyxData = 632708052910393168L
		' 
		'freeShapeRadioButtonKo
		' 
		Me.freeShapeRadioButtonKo.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonKo.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonKo.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeRadioButtonKo.BackColor = System.Drawing.Color.White
		Me.freeShapeRadioButtonKo.Cursor = System.Windows.Forms.Cursors.Hand
		Me.freeShapeRadioButtonKo.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonKo.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonKo.Location = New System.Drawing.Point(8, 16)
		Me.freeShapeRadioButtonKo.Name = "freeShapeRadioButtonKo"
		Me.freeShapeRadioButtonKo.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButtonKo.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonKo.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButtonKo.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeRadioButtonKo.Size = New System.Drawing.Size(40, 45)
		Me.freeShapeRadioButtonKo.TabIndex = 0
		Me.freeShapeRadioButtonKo.UseVisualStyleBackColor = False
		Me.freeShapeRadioButtonKo.ZyxCode = 43917059
		Me.freeShapeRadioButtonKo.ZyxData = 632708052910593456L
		' 
		'groupBoxFreeShapeCheckBox
		' 
		Me.groupBoxFreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBoxDo)
		Me.groupBoxFreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBoxTsu)
		Me.groupBoxFreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBoxRa)
		Me.groupBoxFreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBoxMu)
		Me.groupBoxFreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBoxKo)
		Me.groupBoxFreeShapeCheckBox.Location = New System.Drawing.Point(24, 109)
		Me.groupBoxFreeShapeCheckBox.Name = "groupBoxFreeShapeCheckBox"
		Me.groupBoxFreeShapeCheckBox.Size = New System.Drawing.Size(264, 72)
		Me.groupBoxFreeShapeCheckBox.TabIndex = 17
		Me.groupBoxFreeShapeCheckBox.TabStop = False
		Me.groupBoxFreeShapeCheckBox.Text = "FreeShapeCheckBox"
		' 
		'freeShapeCheckBoxDo
		' 
		Me.freeShapeCheckBoxDo.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxDo.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxDo.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeCheckBoxDo.BackColor = System.Drawing.Color.White
		Me.freeShapeCheckBoxDo.Cursor = System.Windows.Forms.Cursors.Hand
		Me.freeShapeCheckBoxDo.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxDo.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxDo.Location = New System.Drawing.Point(213, 16)
		Me.freeShapeCheckBoxDo.Name = "freeShapeCheckBoxDo"
		Me.freeShapeCheckBoxDo.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBoxDo.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxDo.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxDo.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxDo.Size = New System.Drawing.Size(41, 47)
		Me.freeShapeCheckBoxDo.TabIndex = 4
		Me.freeShapeCheckBoxDo.UseVisualStyleBackColor = False
		Me.freeShapeCheckBoxDo.ZyxCode = 222087760
		Me.freeShapeCheckBoxDo.ZyxData = 632708052910693600L
		' 
		'freeShapeCheckBoxTsu
		' 
		Me.freeShapeCheckBoxTsu.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxTsu.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxTsu.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeCheckBoxTsu.BackColor = System.Drawing.Color.White
		Me.freeShapeCheckBoxTsu.Cursor = System.Windows.Forms.Cursors.Hand
		Me.freeShapeCheckBoxTsu.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxTsu.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxTsu.Location = New System.Drawing.Point(163, 16)
		Me.freeShapeCheckBoxTsu.Name = "freeShapeCheckBoxTsu"
		Me.freeShapeCheckBoxTsu.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBoxTsu.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxTsu.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxTsu.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxTsu.Size = New System.Drawing.Size(49, 47)
		Me.freeShapeCheckBoxTsu.TabIndex = 3
		Me.freeShapeCheckBoxTsu.UseVisualStyleBackColor = False
		Me.freeShapeCheckBoxTsu.ZyxCode = 2152490
		Me.freeShapeCheckBoxTsu.ZyxData = 632708052910793744L
		' 
		'freeShapeCheckBoxRa
		' 
		Me.freeShapeCheckBoxRa.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxRa.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxRa.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeCheckBoxRa.BackColor = System.Drawing.Color.White
		Me.freeShapeCheckBoxRa.Cursor = System.Windows.Forms.Cursors.Hand
		Me.freeShapeCheckBoxRa.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxRa.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxRa.Location = New System.Drawing.Point(111, 16)
		Me.freeShapeCheckBoxRa.Name = "freeShapeCheckBoxRa"
		Me.freeShapeCheckBoxRa.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBoxRa.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxRa.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxRa.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxRa.Size = New System.Drawing.Size(51, 47)
		Me.freeShapeCheckBoxRa.TabIndex = 2
		Me.freeShapeCheckBoxRa.UseVisualStyleBackColor = False
		Me.freeShapeCheckBoxRa.ZyxCode = 60052276
		Me.freeShapeCheckBoxRa.ZyxData = 632708052910893888L
		' 
		'freeShapeCheckBoxMu
		' 
		Me.freeShapeCheckBoxMu.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxMu.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxMu.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeCheckBoxMu.BackColor = System.Drawing.Color.White
		Me.freeShapeCheckBoxMu.Cursor = System.Windows.Forms.Cursors.Hand
		Me.freeShapeCheckBoxMu.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxMu.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxMu.Location = New System.Drawing.Point(55, 16)
		Me.freeShapeCheckBoxMu.Name = "freeShapeCheckBoxMu"
		Me.freeShapeCheckBoxMu.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBoxMu.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxMu.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxMu.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxMu.Size = New System.Drawing.Size(55, 47)
		Me.freeShapeCheckBoxMu.TabIndex = 1
		Me.freeShapeCheckBoxMu.UseVisualStyleBackColor = False
		Me.freeShapeCheckBoxMu.ZyxCode = 426911456
		Me.freeShapeCheckBoxMu.ZyxData = 632708052911094176L
		' 
		'freeShapeCheckBoxKo
		' 
		Me.freeShapeCheckBoxKo.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxKo.ActiveUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxKo.Appearance = System.Windows.Forms.Appearance.Button
		Me.freeShapeCheckBoxKo.BackColor = System.Drawing.Color.White
		Me.freeShapeCheckBoxKo.Cursor = System.Windows.Forms.Cursors.Hand
		Me.freeShapeCheckBoxKo.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxKo.HoverUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxKo.Location = New System.Drawing.Point(8, 16)
		Me.freeShapeCheckBoxKo.Name = "freeShapeCheckBoxKo"
		Me.freeShapeCheckBoxKo.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBoxKo.NormalCheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxKo.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBoxKo.NormalUncheckedImage"), System.Drawing.Bitmap)
		Me.freeShapeCheckBoxKo.Size = New System.Drawing.Size(46, 47)
		Me.freeShapeCheckBoxKo.TabIndex = 0
		Me.freeShapeCheckBoxKo.UseVisualStyleBackColor = False
		Me.freeShapeCheckBoxKo.ZyxCode = 275374973
		Me.freeShapeCheckBoxKo.ZyxData = 632708052911194320L
		' 
		'groupBoxFreeShapeButton
		' 
		Me.groupBoxFreeShapeButton.Controls.Add(Me.freeShapeButtonDalvafen)
		Me.groupBoxFreeShapeButton.Location = New System.Drawing.Point(24, 37)
		Me.groupBoxFreeShapeButton.Name = "groupBoxFreeShapeButton"
		Me.groupBoxFreeShapeButton.Size = New System.Drawing.Size(192, 64)
		Me.groupBoxFreeShapeButton.TabIndex = 16
		Me.groupBoxFreeShapeButton.TabStop = False
		Me.groupBoxFreeShapeButton.Text = "FreeShapeButton"
		' 
		'freeShapeButtonDalvafen
		' 
		Me.freeShapeButtonDalvafen.ActiveImage = CType(resources.GetObject("freeShapeButtonDalvafen.ActiveImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonDalvafen.BackColor = System.Drawing.Color.White
		Me.freeShapeButtonDalvafen.Cursor = System.Windows.Forms.Cursors.Hand
		Me.freeShapeButtonDalvafen.HoverImage = CType(resources.GetObject("freeShapeButtonDalvafen.HoverImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonDalvafen.Location = New System.Drawing.Point(8, 16)
		Me.freeShapeButtonDalvafen.Name = "freeShapeButtonDalvafen"
		Me.freeShapeButtonDalvafen.NormalImage = CType(resources.GetObject("freeShapeButtonDalvafen.NormalImage"), System.Drawing.Bitmap)
		Me.freeShapeButtonDalvafen.Size = New System.Drawing.Size(179, 39)
		Me.freeShapeButtonDalvafen.TabIndex = 0
		Me.freeShapeButtonDalvafen.UseVisualStyleBackColor = False
		Me.freeShapeButtonDalvafen.ZyxCode = 264795493
		Me.freeShapeButtonDalvafen.ZyxData = 632708052911394608L
		' 
		'Form1
		' 
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(312, 271)
		Me.Controls.Add(Me.groupBoxRadioButton)
		Me.Controls.Add(Me.groupBoxFreeShapeCheckBox)
		Me.Controls.Add(Me.groupBoxFreeShapeButton)
		Me.Controls.Add(Me.checkBoxFitRegionToStateImage)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form1"
		Me.Text = "FreeShapeButton Sample1"
		Me.groupBoxRadioButton.ResumeLayout(False)
		Me.groupBoxFreeShapeCheckBox.ResumeLayout(False)
		Me.groupBoxFreeShapeButton.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents checkBoxFitRegionToStateImage As System.Windows.Forms.CheckBox

End Class
