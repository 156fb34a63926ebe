Namespace Sample6
Partial Public Class Form1
    Inherits Dalvafen.FreeShapeButton.FreeShapeForm

    Friend WithEvents freeShapeButtonCross As Dalvafen.FreeShapeButton.FreeShapeButton
    Friend WithEvents freeShapeButtonDown As Dalvafen.FreeShapeButton.FreeShapeButton
    Friend WithEvents freeShapeButtonUp As Dalvafen.FreeShapeButton.FreeShapeButton
    Friend WithEvents freeShapeButtonCenter As Dalvafen.FreeShapeButton.FreeShapeButton
    Friend WithEvents freeShapeButtonStart As Dalvafen.FreeShapeButton.FreeShapeButton
    Friend WithEvents freeShapeButtonSelect As Dalvafen.FreeShapeButton.FreeShapeButton
    Friend WithEvents freeShapeButtonCircle As Dalvafen.FreeShapeButton.FreeShapeButton
    Friend WithEvents freeShapeButtonSquare As Dalvafen.FreeShapeButton.FreeShapeButton
    Friend WithEvents freeShapeButtonTriangle As Dalvafen.FreeShapeButton.FreeShapeButton
    Friend WithEvents toolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents freeShapeButtonRight As Dalvafen.FreeShapeButton.FreeShapeButton
    Friend WithEvents freeShapeButtonLeft As Dalvafen.FreeShapeButton.FreeShapeButton

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.freeShapeButtonCross = New Dalvafen.FreeShapeButton.FreeShapeButton
        Me.freeShapeButtonDown = New Dalvafen.FreeShapeButton.FreeShapeButton
        Me.freeShapeButtonUp = New Dalvafen.FreeShapeButton.FreeShapeButton
        Me.freeShapeButtonCenter = New Dalvafen.FreeShapeButton.FreeShapeButton
        Me.freeShapeButtonStart = New Dalvafen.FreeShapeButton.FreeShapeButton
        Me.freeShapeButtonSelect = New Dalvafen.FreeShapeButton.FreeShapeButton
        Me.freeShapeButtonCircle = New Dalvafen.FreeShapeButton.FreeShapeButton
        Me.freeShapeButtonSquare = New Dalvafen.FreeShapeButton.FreeShapeButton
        Me.freeShapeButtonTriangle = New Dalvafen.FreeShapeButton.FreeShapeButton
        Me.toolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.freeShapeButtonRight = New Dalvafen.FreeShapeButton.FreeShapeButton
        Me.freeShapeButtonLeft = New Dalvafen.FreeShapeButton.FreeShapeButton
        Me.SuspendLayout()
        '
        'freeShapeButtonCross
        '
        Me.freeShapeButtonCross.ActiveImage = CType(resources.GetObject("freeShapeButtonCross.ActiveImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonCross.BackColor = System.Drawing.SystemColors.Control
        Me.freeShapeButtonCross.Cursor = System.Windows.Forms.Cursors.Hand
        Me.freeShapeButtonCross.FitRegionToStateImage = True
        Me.freeShapeButtonCross.Location = New System.Drawing.Point(328, 128)
        Me.freeShapeButtonCross.Name = "freeShapeButtonCross"
        Me.freeShapeButtonCross.NormalImage = CType(resources.GetObject("freeShapeButtonCross.NormalImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonCross.Size = New System.Drawing.Size(36, 44)
        Me.freeShapeButtonCross.TabIndex = 30
        Me.freeShapeButtonCross.ZyxCode = 8483326
        Me.freeShapeButtonCross.ZyxData = 632436702579642864
        '
        'freeShapeButtonDown
        '
        Me.freeShapeButtonDown.ActiveImage = CType(resources.GetObject("freeShapeButtonDown.ActiveImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonDown.BackColor = System.Drawing.SystemColors.Control
        Me.freeShapeButtonDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.freeShapeButtonDown.FitRegionToStateImage = True
        Me.freeShapeButtonDown.Location = New System.Drawing.Point(72, 128)
        Me.freeShapeButtonDown.Name = "freeShapeButtonDown"
        Me.freeShapeButtonDown.NormalImage = CType(resources.GetObject("freeShapeButtonDown.NormalImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonDown.Size = New System.Drawing.Size(47, 46)
        Me.freeShapeButtonDown.TabIndex = 26
        Me.freeShapeButtonDown.ZyxCode = 201730255
        Me.freeShapeButtonDown.ZyxData = 632436702579242288
        '
        'freeShapeButtonUp
        '
        Me.freeShapeButtonUp.ActiveImage = CType(resources.GetObject("freeShapeButtonUp.ActiveImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonUp.BackColor = System.Drawing.SystemColors.Control
        Me.freeShapeButtonUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.freeShapeButtonUp.FitRegionToStateImage = True
        Me.freeShapeButtonUp.Location = New System.Drawing.Point(72, 40)
        Me.freeShapeButtonUp.Name = "freeShapeButtonUp"
        Me.freeShapeButtonUp.NormalImage = CType(resources.GetObject("freeShapeButtonUp.NormalImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonUp.Size = New System.Drawing.Size(47, 49)
        Me.freeShapeButtonUp.TabIndex = 25
        Me.freeShapeButtonUp.ZyxCode = 692472872
        Me.freeShapeButtonUp.ZyxData = 632436702579242288
        '
        'freeShapeButtonCenter
        '
        Me.freeShapeButtonCenter.ActiveImage = CType(resources.GetObject("freeShapeButtonCenter.ActiveImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonCenter.BackColor = System.Drawing.SystemColors.Control
        Me.freeShapeButtonCenter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.freeShapeButtonCenter.FitRegionToStateImage = True
        Me.freeShapeButtonCenter.Location = New System.Drawing.Point(72, 88)
        Me.freeShapeButtonCenter.Name = "freeShapeButtonCenter"
        Me.freeShapeButtonCenter.NormalImage = CType(resources.GetObject("freeShapeButtonCenter.NormalImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonCenter.Size = New System.Drawing.Size(42, 39)
        Me.freeShapeButtonCenter.TabIndex = 24
        Me.freeShapeButtonCenter.ZyxCode = 24923306
        Me.freeShapeButtonCenter.ZyxData = 632436702579342432
        '
        'freeShapeButtonStart
        '
        Me.freeShapeButtonStart.ActiveImage = CType(resources.GetObject("freeShapeButtonStart.ActiveImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonStart.BackColor = System.Drawing.SystemColors.Control
        Me.freeShapeButtonStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.freeShapeButtonStart.FitRegionToStateImage = True
        Me.freeShapeButtonStart.Location = New System.Drawing.Point(224, 152)
        Me.freeShapeButtonStart.Name = "freeShapeButtonStart"
        Me.freeShapeButtonStart.NormalImage = CType(resources.GetObject("freeShapeButtonStart.NormalImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonStart.Size = New System.Drawing.Size(45, 24)
        Me.freeShapeButtonStart.TabIndex = 23
        Me.freeShapeButtonStart.ZyxCode = 210024292
        Me.freeShapeButtonStart.ZyxData = 632436702579342432
        '
        'freeShapeButtonSelect
        '
        Me.freeShapeButtonSelect.ActiveImage = CType(resources.GetObject("freeShapeButtonSelect.ActiveImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonSelect.BackColor = System.Drawing.SystemColors.Control
        Me.freeShapeButtonSelect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.freeShapeButtonSelect.FitRegionToStateImage = True
        Me.freeShapeButtonSelect.Location = New System.Drawing.Point(168, 152)
        Me.freeShapeButtonSelect.Name = "freeShapeButtonSelect"
        Me.freeShapeButtonSelect.NormalImage = CType(resources.GetObject("freeShapeButtonSelect.NormalImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonSelect.Size = New System.Drawing.Size(50, 24)
        Me.freeShapeButtonSelect.TabIndex = 22
        Me.freeShapeButtonSelect.ZyxCode = 43644057
        Me.freeShapeButtonSelect.ZyxData = 632436702579342432
        '
        'freeShapeButtonCircle
        '
        Me.freeShapeButtonCircle.ActiveImage = CType(resources.GetObject("freeShapeButtonCircle.ActiveImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonCircle.BackColor = System.Drawing.SystemColors.Control
        Me.freeShapeButtonCircle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.freeShapeButtonCircle.FitRegionToStateImage = True
        Me.freeShapeButtonCircle.Location = New System.Drawing.Point(368, 88)
        Me.freeShapeButtonCircle.Name = "freeShapeButtonCircle"
        Me.freeShapeButtonCircle.NormalImage = CType(resources.GetObject("freeShapeButtonCircle.NormalImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonCircle.Size = New System.Drawing.Size(37, 42)
        Me.freeShapeButtonCircle.TabIndex = 32
        Me.freeShapeButtonCircle.ZyxCode = 1224919576
        Me.freeShapeButtonCircle.ZyxData = 632436702579442576
        '
        'freeShapeButtonSquare
        '
        Me.freeShapeButtonSquare.ActiveImage = CType(resources.GetObject("freeShapeButtonSquare.ActiveImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonSquare.BackColor = System.Drawing.SystemColors.Control
        Me.freeShapeButtonSquare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.freeShapeButtonSquare.FitRegionToStateImage = True
        Me.freeShapeButtonSquare.Location = New System.Drawing.Point(280, 88)
        Me.freeShapeButtonSquare.Name = "freeShapeButtonSquare"
        Me.freeShapeButtonSquare.NormalImage = CType(resources.GetObject("freeShapeButtonSquare.NormalImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonSquare.Size = New System.Drawing.Size(42, 42)
        Me.freeShapeButtonSquare.TabIndex = 31
        Me.freeShapeButtonSquare.ZyxCode = 23760776
        Me.freeShapeButtonSquare.ZyxData = 632436702579442576
        '
        'freeShapeButtonTriangle
        '
        Me.freeShapeButtonTriangle.ActiveImage = CType(resources.GetObject("freeShapeButtonTriangle.ActiveImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonTriangle.BackColor = System.Drawing.SystemColors.Control
        Me.freeShapeButtonTriangle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.freeShapeButtonTriangle.FitRegionToStateImage = True
        Me.freeShapeButtonTriangle.Location = New System.Drawing.Point(320, 48)
        Me.freeShapeButtonTriangle.Name = "freeShapeButtonTriangle"
        Me.freeShapeButtonTriangle.NormalImage = CType(resources.GetObject("freeShapeButtonTriangle.NormalImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonTriangle.Size = New System.Drawing.Size(47, 39)
        Me.freeShapeButtonTriangle.TabIndex = 29
        Me.freeShapeButtonTriangle.ZyxCode = 325299195
        Me.freeShapeButtonTriangle.ZyxData = 632436702579442576
        '
        'toolTip1
        '
        Me.toolTip1.ShowAlways = True
        '
        'freeShapeButtonRight
        '
        Me.freeShapeButtonRight.ActiveImage = CType(resources.GetObject("freeShapeButtonRight.ActiveImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonRight.BackColor = System.Drawing.SystemColors.Control
        Me.freeShapeButtonRight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.freeShapeButtonRight.FitRegionToStateImage = True
        Me.freeShapeButtonRight.Location = New System.Drawing.Point(112, 80)
        Me.freeShapeButtonRight.Name = "freeShapeButtonRight"
        Me.freeShapeButtonRight.NormalImage = CType(resources.GetObject("freeShapeButtonRight.NormalImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonRight.Size = New System.Drawing.Size(48, 53)
        Me.freeShapeButtonRight.TabIndex = 28
        Me.freeShapeButtonRight.ZyxCode = 492670532
        Me.freeShapeButtonRight.ZyxData = 632436702579542720
        '
        'freeShapeButtonLeft
        '
        Me.freeShapeButtonLeft.ActiveImage = CType(resources.GetObject("freeShapeButtonLeft.ActiveImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonLeft.BackColor = System.Drawing.SystemColors.Control
        Me.freeShapeButtonLeft.Cursor = System.Windows.Forms.Cursors.Hand
        Me.freeShapeButtonLeft.FitRegionToStateImage = True
        Me.freeShapeButtonLeft.Location = New System.Drawing.Point(32, 80)
        Me.freeShapeButtonLeft.Name = "freeShapeButtonLeft"
        Me.freeShapeButtonLeft.NormalImage = CType(resources.GetObject("freeShapeButtonLeft.NormalImage"), System.Drawing.Bitmap)
        Me.freeShapeButtonLeft.Size = New System.Drawing.Size(44, 53)
        Me.freeShapeButtonLeft.TabIndex = 27
        Me.freeShapeButtonLeft.ZyxCode = 1645401568
        Me.freeShapeButtonLeft.ZyxData = 632436702579542720
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(441, 201)
        Me.Controls.Add(Me.freeShapeButtonDown)
        Me.Controls.Add(Me.freeShapeButtonUp)
        Me.Controls.Add(Me.freeShapeButtonCenter)
        Me.Controls.Add(Me.freeShapeButtonStart)
        Me.Controls.Add(Me.freeShapeButtonSelect)
        Me.Controls.Add(Me.freeShapeButtonCircle)
        Me.Controls.Add(Me.freeShapeButtonSquare)
        Me.Controls.Add(Me.freeShapeButtonTriangle)
        Me.Controls.Add(Me.freeShapeButtonRight)
        Me.Controls.Add(Me.freeShapeButtonLeft)
        Me.Controls.Add(Me.freeShapeButtonCross)
        Me.FitRegionToStateImage = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.NormalImage = CType(resources.GetObject("$this.NormalImage"), System.Drawing.Bitmap)
        Me.Text = "FreeShapeButton Sample6"
        Me.toolTip1.SetToolTip(Me, "ダブルクリックで終了／右クリックでタイトルバー表示")
        Me.ZyxCode = 196080408
        Me.ZyxData = 632435105124388848
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
