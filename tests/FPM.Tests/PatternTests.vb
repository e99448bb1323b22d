Imports AxFVXCOMROILib
Imports CalnoNia
Imports FPM

''' <summary>
''' Checks registering, showing, masking, saving and loading the search pattern, and setting the
''' search region. It drives the main window's buttons with dialog and file answers queued
''' beforehand. Positions are read from the pattern object's image, mask and centre-mark offset, the
''' first two indexed row-major by the pattern's width. One test runs two sessions so a pattern
''' saved in the first is loaded in a fresh one.
''' </summary>
Public Class PatternTests
    ''' <summary>
    ''' The shape plain at (100, 100) and turned 10 degrees at (300, 250).
    ''' </summary>
    Private Shared ReadOnly Picture As String = Scene("pattern.bmp", Pose(100, 100), Pose(300, 250, 10))

    Private Shared Function Pattern(ByVal s As Session) As FvxPatternObject
        Return CType(s.App.AxFvxPattern1.GetOcx, FvxPatternObject)
    End Function

    <Fact>
    Public Sub RegistersTheDraggedRectangleAroundThePickedPoint()
        Session.Run(Sub(s)
                        s.LoadImage(Picture)
                        ' Corners given in reverse order, (170, 160) then (30, 40), still give a
                        ' 141×121 pattern with both ends included.
                        s.RegisterPattern(170, 160, 30, 40, New Point(100, 100))
                        Dim p As FvxPatternObject = Pattern(s)
                        Assert.Equal(141, p.Image.Width)
                        Assert.Equal(121, p.Image.Height)
                        ' Pattern pixel (30, 30) is image pixel (60, 70), on the top bar of the
                        ' shape at (100, 100).
                        Assert.Equal(255, p.Image.Pixels(30 * 141 + 30))
                        Dim x, y As Double
                        s.App.AxFvxPattern1.GetCenterMarkOffset(x, y)
                        ' The offset is the picked point less the rectangle's top-left: 100 − 30 =
                        ' 70 and 100 − 40 = 60.
                        Assert.Equal(70.0, x)
                        Assert.Equal(60.0, y)
                        Assert.Empty(s.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub WithoutAPointTheCentreOfTheRectangleIsUsed()
        Session.Run(Sub(s)
                        s.LoadImage(Picture)
                        s.RegisterPattern(100, 100, 200, 180)
                        Dim x, y As Double
                        s.App.AxFvxPattern1.GetCenterMarkOffset(x, y)
                        ' The 101×81 rectangle from (100, 100) to (200, 180) gets its centre at
                        ' half its size: 50.5, 40.5.
                        Assert.Equal(50.5, x)
                        Assert.Equal(40.5, y)
                        Assert.Equal({"パターン登録: パターン基準点が指定されませんでした。" & vbCr & "パターンの中心を基準点として登録します｡"}, s.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub CancelInTheRoiDialogKeepsThePatternAndTheRegion()
        Session.Run(Sub(s)
                        s.LoadImage(Picture)
                        s.RegisterPattern(30, 30, 170, 170, New Point(100, 100))
                        Dim before As FVXCOMIMAGELib.FvxImage = Pattern(s).Image
                        ' Cancel discards the dialog's drag, so the pattern image stays the same
                        ' object.
                        s.DialogAnswer(Of RoiDialog)(Sub(d) d.Drag(0, 0, 50, 50), DialogResult.Cancel)
                        s.App.cmdSetPattern.PerformClick()
                        Assert.Same(before, Pattern(s).Image)
                        s.DialogAnswer(Of RoiDialog)(Sub(d) d.Drag(0, 0, 50, 50), DialogResult.Cancel)
                        s.App.cmdExeRegion.PerformClick()
                        s.App.fnParamaterSet(1)
                        ' The search region keeps its end x of 511, the last column of the
                        ' 512-wide image.
                        Assert.Equal(511, s.App.AxFvxFPM1.InpArea_EX)
                    End Sub)
    End Sub

    <Fact>
    Public Sub TheSearchRegionIsSetWithoutAPointAndHandedToTheControl()
        Session.Run(Sub(s)
                        s.DialogAnswer(Of RoiDialog)(Sub(d)
                                                         d.Drag(300, 200, 50, 20)
                                                         ' The region dialog takes no reference point, so the
                                                         ' pick leaves Point null.
                                                         d.PickPoint(10, 10)
                                                         Assert.Null(d.Point)
                                                     End Sub, DialogResult.OK)
                        s.App.cmdExeRegion.PerformClick()
                        Assert.Equal(0, s.App.fnParamaterSet(1))
                        Dim fpm As AxFVXCOMFPMLib.AxFvxFPM = s.App.AxFvxFPM1
                        ' The dragged corners are ordered: (300, 200) and (50, 20) become start
                        ' (50, 20) and end (300, 200).
                        Assert.Equal({50, 20, 300, 200}, {fpm.InpArea_SX, fpm.InpArea_SY, fpm.InpArea_EX, fpm.InpArea_EY})
                    End Sub)
    End Sub

    <Fact>
    Public Sub ShowsThePatternInItsWindow()
        Session.Run(Sub(s)
                        Dim before As Integer = Application.OpenForms.Count
                        s.App.cmdDispPattern.PerformClick()
                        ' Without a pattern the button opens no window.
                        Assert.Equal(before, Application.OpenForms.Count)
                        s.LoadImage(Picture)
                        s.RegisterPattern(30, 30, 170, 170, New Point(100, 100))
                        s.App.cmdDispPattern.PerformClick()
                        ' The newest open form is the pattern window, whose first control is its
                        ' display.
                        Dim window As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                        Assert.Equal("Pattern", window.Text)
                        Assert.Equal(1, Overlay(CType(window.Controls(0), AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx), 0))
                    End Sub)
    End Sub

    <Fact>
    Public Sub TheMaskPaintedIsKeptOnOkAndDroppedOnCancel()
        Session.Run(Sub(s)
                        s.LoadImage(Picture)
                        s.RegisterPattern(30, 30, 170, 170, New Point(100, 100))
                        s.DialogAnswer(Of MaskDialog)(Sub(d)
                                                          d.PaintMask(5, 6, True)
                                                          d.PaintMask(7, 6, True)
                                                          ' Painting (7, 6) and then clearing it leaves only
                                                          ' (5, 6) masked.
                                                          d.PaintMask(7, 6, False)
                                                      End Sub, DialogResult.OK)
                        s.App.cmdSetPatternMask.PerformClick()
                        Assert.Equal(1, Array.FindAll(Pattern(s).Mask, Function(m) m).Length)
                        ' Mask index 6 × 141 + 5 is (5, 6) in the 141-wide pattern.
                        Assert.True(Pattern(s).Mask(6 * 141 + 5))
                        s.DialogAnswer(Of MaskDialog)(Sub(d) d.PaintMask(1, 1, True), DialogResult.Cancel)
                        s.App.cmdSetPatternMask.PerformClick()
                        ' Cancel drops the painted (1, 1), keeping the one masked pixel.
                        Assert.Equal(1, Array.FindAll(Pattern(s).Mask, Function(m) m).Length)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ASavedPatternLoadsBackWithItsMask()
        Dim file As String = TempPath("saved.pat")
        Session.Run(Sub(s)
                        s.LoadImage(Picture)
                        ' Point (100, 90) on rectangle 30..170 gives a centre offset of (70, 60),
                        ' checked after loading.
                        s.RegisterPattern(30, 30, 170, 170, New Point(100, 90))
                        s.DialogAnswer(Of MaskDialog)(Sub(d) d.PaintMask(3, 4, True), DialogResult.OK)
                        s.App.cmdSetPatternMask.PerformClick()
                        s.FileAnswer(s.App.SaveFileDialog1, file)
                        s.App.cmdSavePattern.PerformClick()
                        ' Another pattern, its save cancelled: the file keeps the first one.
                        s.RegisterPattern(100, 100, 200, 180, New Point(150, 150))
                        s.App.cmdSavePattern.PerformClick()
                    End Sub)
        ' A fresh session, so the pattern checked below comes from the saved file.
        Session.Run(Sub(s)
                        s.FileAnswer(s.App.OpenFileDialog1, file)
                        s.App.cmdLoadPattern.PerformClick()
                        Dim x, y As Double
                        s.App.AxFvxPattern1.GetCenterMarkOffset(x, y)
                        Assert.Equal({70.0, 60.0}, {x, y})
                        Assert.Equal(255, Pattern(s).Image.Pixels(30 * 141 + 30))
                        ' (3, 4) was the painted mask point, at index 4 × 141 + 3.
                        Assert.True(Pattern(s).Mask(4 * 141 + 3))
                        Assert.Empty(s.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SavingNoPatternAndLoadingAnotherFileFailWithTheirCodes()
        ' Scene with no poses writes a plain background bitmap, which is not a pattern file.
        Dim notAPattern As String = Scene("not-a-pattern.bmp")
        Session.Run(Sub(s)
                        s.FileAnswer(s.App.SaveFileDialog1, TempPath("none.pat"))
                        s.App.cmdSavePattern.PerformClick()
                        s.FileAnswer(s.App.OpenFileDialog1, notAPattern)
                        s.App.cmdLoadPattern.PerformClick()
                        ' Saving with no pattern gives code 9533; loading the bitmap as a pattern
                        ' gives 9531.
                        Assert.Equal({"保存失敗: 保存に失敗しました。(ErrCode=9533)", "保存失敗: 読み込みに失敗しました。(ErrCode=9531)"}, s.Messages)
                    End Sub)
    End Sub
End Class
