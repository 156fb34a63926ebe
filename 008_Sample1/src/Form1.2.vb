Partial Public Class Form1

#Region "Main"
  ''' <summary>
  ''' Windows Forms needs a single-threaded apartment.
  ''' </summary>
  <STAThread()> Public Shared Sub Main()
    Application.Run(New Form1)
  End Sub
#End Region

  Public Sub New()

    MyBase.New()

    'この呼び出しは、Windows フォーム デザイナーで必要です。
    InitializeComponent()

  End Sub

  ''' <summary>
  ''' (4) is the upper bound, so each array holds five controls; grow it together with the Load
  ''' assignments.
  ''' </summary>
  Private freeShapeCheckBoxArray(4) As Dalvafen.FreeShapeButton.FreeShapeCheckBox
  Private freeShapeRadioButtonArray(4) As Dalvafen.FreeShapeButton.FreeShapeRadioButton

  Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' Filled here because the designer controls exist only after InitializeComponent.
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

  Private Sub checkBoxFitRegionToStateImage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkBoxFitRegionToStateImage.CheckedChanged

    Dim state As Boolean = checkBoxFitRegionToStateImage.Checked

    ' The push button is in neither array, so it is set on its own.
    freeShapeButtonDalvafen.FitRegionToStateImage = state

    Dim i As Integer
    For i = 0 To CType(freeShapeCheckBoxArray.Length - 1, Integer)
      freeShapeCheckBoxArray(i).FitRegionToStateImage = state
    Next
    For i = 0 To CType(freeShapeRadioButtonArray.Length - 1, Integer)
      freeShapeRadioButtonArray(i).FitRegionToStateImage = state
    Next

  End Sub

End Class
