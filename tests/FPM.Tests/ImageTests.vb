Imports FPM

''' <summary>
''' Checks loading, refusing and saving images through the main window. A gray bitmap fills the
''' image control, a colour or non-bitmap file produces a message, and a saved image matches its
''' source byte for byte.
''' </summary>
Public Class ImageTests
    <Fact>
    Public Sub LoadsAGrayBitmapIntoTheImageAndTheDisplay()
        Dim path As String = Scene("load.bmp", Pose(100, 100))
        Session.Run(Sub(s)
                        s.LoadImage(path)
                        Dim image As FVXCOMIMAGELib.FvxImage = CType(s.App.AxFvxImage1.GetOcx, FVXCOMIMAGELib.FvxImage)
                        ' (75, 75) lies on the top bar of the shape at (100, 100), so it is white;
                        ' (5, 5) is background gray 30.
                        Assert.Equal(255, image.Pixels(75 * 512 + 75))
                        Assert.Equal(30, image.Pixels(5 * 512 + 5))
                        Assert.Equal(8, s.App.AxFvxImage1.BitPerPixel)
                        Assert.Empty(s.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AColourBitmapGivesTheWarningAndABlankGrayImage()
        Dim path As String = TempPath("colour.bmp")
        Using bmp As New Bitmap(64, 48, Imaging.PixelFormat.Format24bppRgb)
            bmp.Save(path, Imaging.ImageFormat.Bmp)
        End Using
        Session.Run(Sub(s)
                        s.LoadImage(path)
                        Assert.Equal({"error: 8bitグレイの画像ではありません"}, s.Messages)
                        ' The 64×48 colour bitmap is not kept: the image comes out 512×480, 8-bit
                        ' gray.
                        Assert.Equal(512, s.App.AxFvxImage1.ImageWidth)
                        Assert.Equal(480, s.App.AxFvxImage1.ImageHeight)
                        Assert.Equal(8, s.App.AxFvxImage1.BitPerPixel)
                        Assert.Equal(FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE.FVXIMAGE_IMAGE_TYPE_GRAY, s.App.AxFvxImage1.ImageType)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AFileThatIsNoBitmapFailsWithItsCode()
        Dim path As String = TempPath("not-a-bitmap.bmp")
        IO.File.WriteAllText(path, "text")
        Session.Run(Sub(s)
                        s.LoadImage(path)
                        ' A text file with a .bmp name fails loading with code 2 and one message.
                        Assert.Equal({"読み込み失敗: 読込みに失敗しました。(ErrCode=2)"}, s.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SavesTheImageAsABitmapThatLoadsBack()
        Dim source As String = Scene("save-source.bmp", Pose(200, 200, 20))
        Dim saved As String = TempPath("saved.bmp")
        Session.Run(Sub(s)
                        s.LoadImage(source)
                        ' The saved path is supplied for the first save; the second save below is
                        ' given no answer.
                        s.FileAnswer(s.App.SaveFileDialog1, saved)
                        s.App.cmdSaveImage.PerformClick()
                        ' Saving the loaded picture unchanged writes the same bytes as the source
                        ' file.
                        Assert.Equal(IO.File.ReadAllBytes(source), IO.File.ReadAllBytes(saved))
                        ' Cancelled, a second save writes nothing, not even to the file chosen before.
                        s.LoadImage(Scene("save-other.bmp", Pose(300, 300)))
                        s.App.cmdSaveImage.PerformClick()
                        ' saved still holds the first picture, not the shape at (300, 300).
                        Assert.Equal(IO.File.ReadAllBytes(source), IO.File.ReadAllBytes(saved))
                        Assert.Empty(s.Messages)
                    End Sub)
    End Sub
End Class
