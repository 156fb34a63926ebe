Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents groupBoxFreeShapeCheckBox As System.Windows.Forms.GroupBox
    Friend WithEvents freeShapeCheckBox3 As Dalvafen.FreeShapeButton.FreeShapeCheckBox
    Friend WithEvents freeShapeCheckBox2 As Dalvafen.FreeShapeButton.FreeShapeCheckBox
    Friend WithEvents freeShapeCheckBox1 As Dalvafen.FreeShapeButton.FreeShapeCheckBox
    Friend WithEvents groupBoxFreeShapeRadioButton As System.Windows.Forms.GroupBox
    Friend WithEvents freeShapeRadioButton3 As Dalvafen.FreeShapeButton.FreeShapeRadioButton
    Friend WithEvents freeShapeRadioButton2 As Dalvafen.FreeShapeButton.FreeShapeRadioButton
    Friend WithEvents freeShapeRadioButton1 As Dalvafen.FreeShapeButton.FreeShapeRadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.groupBoxFreeShapeCheckBox = New System.Windows.Forms.GroupBox()
        Me.freeShapeCheckBox3 = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
        Me.freeShapeCheckBox2 = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
        Me.freeShapeCheckBox1 = New Dalvafen.FreeShapeButton.FreeShapeCheckBox()
        Me.groupBoxFreeShapeRadioButton = New System.Windows.Forms.GroupBox()
        Me.freeShapeRadioButton3 = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
        Me.freeShapeRadioButton2 = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
        Me.freeShapeRadioButton1 = New Dalvafen.FreeShapeButton.FreeShapeRadioButton()
        Me.groupBoxFreeShapeCheckBox.SuspendLayout()
        Me.groupBoxFreeShapeRadioButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupBoxFreeShapeCheckBox
        '
        Me.groupBoxFreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBox3)
        Me.groupBoxFreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBox2)
        Me.groupBoxFreeShapeCheckBox.Controls.Add(Me.freeShapeCheckBox1)
        Me.groupBoxFreeShapeCheckBox.Location = New System.Drawing.Point(8, 7)
        Me.groupBoxFreeShapeCheckBox.Name = "groupBoxFreeShapeCheckBox"
        Me.groupBoxFreeShapeCheckBox.Size = New System.Drawing.Size(160, 152)
        Me.groupBoxFreeShapeCheckBox.TabIndex = 6
        Me.groupBoxFreeShapeCheckBox.TabStop = False
        Me.groupBoxFreeShapeCheckBox.Text = "FreeShapeCheckBox"
        '
        'freeShapeCheckBox3
        '
        Me.freeShapeCheckBox3.ActiveCheckedImage = CType(resources.GetObject("freeShapeCheckBox3.ActiveCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox3.ActiveFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.freeShapeCheckBox3.ActiveForeColor = System.Drawing.Color.Red
        Me.freeShapeCheckBox3.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBox3.ActiveUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox3.HoverCheckedImage = CType(resources.GetObject("freeShapeCheckBox3.HoverCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox3.HoverFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.freeShapeCheckBox3.HoverForeColor = System.Drawing.Color.Blue
        Me.freeShapeCheckBox3.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBox3.HoverUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox3.Location = New System.Drawing.Point(8, 112)
        Me.freeShapeCheckBox3.Name = "freeShapeCheckBox3"
        Me.freeShapeCheckBox3.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBox3.NormalCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox3.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBox3.NormalUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox3.Size = New System.Drawing.Size(144, 32)
        Me.freeShapeCheckBox3.TabIndex = 2
        Me.freeShapeCheckBox3.Text = "freeShapeCheckBox3"
        Me.freeShapeCheckBox3.ZyxCode = 204262602
        Me.freeShapeCheckBox3.ZyxData = 632435104757561376
        '
        'freeShapeCheckBox2
        '
        Me.freeShapeCheckBox2.ActiveCheckedImage = CType(resources.GetObject("freeShapeCheckBox2.ActiveCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox2.ActiveFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.freeShapeCheckBox2.ActiveForeColor = System.Drawing.Color.Red
        Me.freeShapeCheckBox2.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBox2.ActiveUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox2.HoverCheckedImage = CType(resources.GetObject("freeShapeCheckBox2.HoverCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox2.HoverFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.freeShapeCheckBox2.HoverForeColor = System.Drawing.Color.Blue
        Me.freeShapeCheckBox2.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBox2.HoverUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox2.Location = New System.Drawing.Point(8, 64)
        Me.freeShapeCheckBox2.Name = "freeShapeCheckBox2"
        Me.freeShapeCheckBox2.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBox2.NormalCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox2.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBox2.NormalUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox2.Size = New System.Drawing.Size(144, 32)
        Me.freeShapeCheckBox2.TabIndex = 1
        Me.freeShapeCheckBox2.Text = "freeShapeCheckBox2"
        Me.freeShapeCheckBox2.ZyxCode = 204362746
        Me.freeShapeCheckBox2.ZyxData = 632435104757661520
        '
        'freeShapeCheckBox1
        '
        Me.freeShapeCheckBox1.ActiveCheckedImage = CType(resources.GetObject("freeShapeCheckBox1.ActiveCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox1.ActiveFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.freeShapeCheckBox1.ActiveForeColor = System.Drawing.Color.Red
        Me.freeShapeCheckBox1.ActiveUncheckedImage = CType(resources.GetObject("freeShapeCheckBox1.ActiveUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox1.HoverCheckedImage = CType(resources.GetObject("freeShapeCheckBox1.HoverCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox1.HoverFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.freeShapeCheckBox1.HoverForeColor = System.Drawing.Color.Blue
        Me.freeShapeCheckBox1.HoverUncheckedImage = CType(resources.GetObject("freeShapeCheckBox1.HoverUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox1.Location = New System.Drawing.Point(8, 16)
        Me.freeShapeCheckBox1.Name = "freeShapeCheckBox1"
        Me.freeShapeCheckBox1.NormalCheckedImage = CType(resources.GetObject("freeShapeCheckBox1.NormalCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox1.NormalUncheckedImage = CType(resources.GetObject("freeShapeCheckBox1.NormalUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeCheckBox1.Size = New System.Drawing.Size(144, 32)
        Me.freeShapeCheckBox1.TabIndex = 0
        Me.freeShapeCheckBox1.Text = "freeShapeCheckBox1"
        Me.freeShapeCheckBox1.ZyxCode = 204362746
        Me.freeShapeCheckBox1.ZyxData = 632435104757661520
        '
        'groupBoxFreeShapeRadioButton
        '
        Me.groupBoxFreeShapeRadioButton.Controls.Add(Me.freeShapeRadioButton3)
        Me.groupBoxFreeShapeRadioButton.Controls.Add(Me.freeShapeRadioButton2)
        Me.groupBoxFreeShapeRadioButton.Controls.Add(Me.freeShapeRadioButton1)
        Me.groupBoxFreeShapeRadioButton.Location = New System.Drawing.Point(176, 7)
        Me.groupBoxFreeShapeRadioButton.Name = "groupBoxFreeShapeRadioButton"
        Me.groupBoxFreeShapeRadioButton.Size = New System.Drawing.Size(192, 152)
        Me.groupBoxFreeShapeRadioButton.TabIndex = 7
        Me.groupBoxFreeShapeRadioButton.TabStop = False
        Me.groupBoxFreeShapeRadioButton.Text = "FreeShapeRadioButton"
        '
        'freeShapeRadioButton3
        '
        Me.freeShapeRadioButton3.ActiveCheckedImage = CType(resources.GetObject("freeShapeRadioButton3.ActiveCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton3.ActiveFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.freeShapeRadioButton3.ActiveForeColor = System.Drawing.Color.Red
        Me.freeShapeRadioButton3.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButton3.ActiveUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton3.HoverCheckedImage = CType(resources.GetObject("freeShapeRadioButton3.HoverCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton3.HoverFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.freeShapeRadioButton3.HoverForeColor = System.Drawing.Color.Blue
        Me.freeShapeRadioButton3.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButton3.HoverUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton3.Location = New System.Drawing.Point(8, 112)
        Me.freeShapeRadioButton3.Name = "freeShapeRadioButton3"
        Me.freeShapeRadioButton3.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButton3.NormalCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton3.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButton3.NormalUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton3.Size = New System.Drawing.Size(176, 32)
        Me.freeShapeRadioButton3.TabIndex = 2
        Me.freeShapeRadioButton3.Text = "freeShapeRadioButton3"
        Me.freeShapeRadioButton3.ZyxCode = 137759999
        Me.freeShapeRadioButton3.ZyxData = 632435104757761664
        '
        'freeShapeRadioButton2
        '
        Me.freeShapeRadioButton2.ActiveCheckedImage = CType(resources.GetObject("freeShapeRadioButton2.ActiveCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton2.ActiveFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.freeShapeRadioButton2.ActiveForeColor = System.Drawing.Color.Red
        Me.freeShapeRadioButton2.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButton2.ActiveUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton2.HoverCheckedImage = CType(resources.GetObject("freeShapeRadioButton2.HoverCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton2.HoverFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.freeShapeRadioButton2.HoverForeColor = System.Drawing.Color.Blue
        Me.freeShapeRadioButton2.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButton2.HoverUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton2.Location = New System.Drawing.Point(8, 64)
        Me.freeShapeRadioButton2.Name = "freeShapeRadioButton2"
        Me.freeShapeRadioButton2.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButton2.NormalCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton2.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButton2.NormalUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton2.Size = New System.Drawing.Size(176, 32)
        Me.freeShapeRadioButton2.TabIndex = 1
        Me.freeShapeRadioButton2.Text = "freeShapeRadioButton2"
        Me.freeShapeRadioButton2.ZyxCode = 137759999
        Me.freeShapeRadioButton2.ZyxData = 632435104757761664
        '
        'freeShapeRadioButton1
        '
        Me.freeShapeRadioButton1.ActiveCheckedImage = CType(resources.GetObject("freeShapeRadioButton1.ActiveCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton1.ActiveFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.freeShapeRadioButton1.ActiveForeColor = System.Drawing.Color.Red
        Me.freeShapeRadioButton1.ActiveUncheckedImage = CType(resources.GetObject("freeShapeRadioButton1.ActiveUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton1.HoverCheckedImage = CType(resources.GetObject("freeShapeRadioButton1.HoverCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton1.HoverFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.freeShapeRadioButton1.HoverForeColor = System.Drawing.Color.Blue
        Me.freeShapeRadioButton1.HoverUncheckedImage = CType(resources.GetObject("freeShapeRadioButton1.HoverUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton1.Location = New System.Drawing.Point(8, 16)
        Me.freeShapeRadioButton1.Name = "freeShapeRadioButton1"
        Me.freeShapeRadioButton1.NormalCheckedImage = CType(resources.GetObject("freeShapeRadioButton1.NormalCheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton1.NormalUncheckedImage = CType(resources.GetObject("freeShapeRadioButton1.NormalUncheckedImage"), System.Drawing.Bitmap)
        Me.freeShapeRadioButton1.Size = New System.Drawing.Size(176, 32)
        Me.freeShapeRadioButton1.TabIndex = 0
        Me.freeShapeRadioButton1.Text = "freeShapeRadioButton1"
        Me.freeShapeRadioButton1.ZyxCode = 137860143
        Me.freeShapeRadioButton1.ZyxData = 632435104757861808
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(376, 167)
        Me.Controls.Add(Me.groupBoxFreeShapeCheckBox)
        Me.Controls.Add(Me.groupBoxFreeShapeRadioButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "FreeShapeButton Sample3"
        Me.groupBoxFreeShapeCheckBox.ResumeLayout(False)
        Me.groupBoxFreeShapeRadioButton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
