' Demo form that toggles whether free-shape controls fit their region to their state image. Load
' collects five check boxes and five radio buttons into arrays, and the check box handler copies
' its Checked value to one button and every array entry, so it relies on Load having filled the
' arrays first.
Imports Dalvafen.FreeShapeButton

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'インスタンスを初期化する
		InitializeComponent()

		'InitializeComponent() の呼び出しの後で初期化を追加してください。

	End Sub

	Private Sub checkBoxFitRegionToStateImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxFitRegionToStateImage.CheckedChanged

		Dim fitRegionToStateImage As Boolean = checkBoxFitRegionToStateImage.Checked
		freeShapeButtonDalvafen.FitRegionToStateImage = fitRegionToStateImage

		Dim i As Integer
		' Length() is 5 here, so the loop visits indexes 0 through 4.
		For i = 0 To freeShapeCheckBoxArray.Length() - 1
			freeShapeCheckBoxArray(i).FitRegionToStateImage = fitRegionToStateImage
		Next

		For i = 0 To freeShapeRadioButtonArray.Length() - 1
			freeShapeRadioButtonArray(i).FitRegionToStateImage = fitRegionToStateImage
		Next

	End Sub

	''' <summary>
	''' An upper bound of 4 gives five slots (0 to 4), one per control stored in Load.
	''' </summary>
	Private freeShapeCheckBoxArray(4) As FreeShapeCheckBox
	Private freeShapeRadioButtonArray(4) As FreeShapeRadioButton

	Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		freeShapeCheckBoxArray(0) = freeShapeCheckBoxKo
		freeShapeCheckBoxArray(1) = freeShapeCheckBoxMu
		freeShapeCheckBoxArray(2) = freeShapeCheckBoxRa
		freeShapeCheckBoxArray(3) = freeShapeCheckBoxTsu
		freeShapeCheckBoxArray(4) = freeShapeCheckBoxDo

		freeShapeRadioButtonArray(0) = freeShapeRadioButtonKo
		freeShapeRadioButtonArray(1) = freeShapeRadioButtonMu
		freeShapeRadioButtonArray(2) = freeShapeRadioButtonRa
		freeShapeRadioButtonArray(3) = freeShapeRadioButtonTsu
		freeShapeRadioButtonArray(4) = freeShapeRadioButtonDo
	End Sub

	<STAThread()> _
	Public Shared Sub Main()
		' Runs the message loop on the single-threaded apartment that Windows Forms requires.
		Application.Run(Form1)
	End Sub
End Class 'Form1
