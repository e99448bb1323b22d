Imports FPM

''' <summary>
''' Checks how the tool starts with a camera settings file, and whether grabbing works. A working
''' picture source fills the image and enables grabbing; a source that cannot open leaves grabbing
''' off; a grab whose picture has gone reports an error. Each test writes the file with Camera,
''' passes its path to Session.Run and reads single pixels of the image control.
''' </summary>
Public Class CameraTests
    Private Shared Function Camera(ByVal name As String, ByVal picture As String) As String
        Dim ini As String = TempPath(name)
        ' The file holds one section with one Picture key naming the bitmap; TempPath has already
        ' deleted any earlier file of that name.
        IO.File.WriteAllText(ini, "[StandIn]" & vbCrLf & "Picture=" & picture & vbCrLf)
        Return ini
    End Function

    Private Shared Function Pixel(ByVal s As Session, ByVal x As Integer, ByVal y As Integer) As Byte
        ' The index is row-major over a 512-pixel-wide image, so (75, 75) reads element 75 × 512 +
        ' 75.
        Return CType(s.App.AxFvxImage1.GetOcx, FVXCOMIMAGELib.FvxImage).Pixels(y * 512 + x)
    End Function

    <Fact>
    Public Sub AStartWithACameraShowsItsPictureAndGrabTakesItAnew()
        Dim picture As String = Scene("camera.bmp", Pose(100, 100))
        Dim ini As String = Camera("camera.ini", "camera.bmp")
        Session.Run(Sub(s)
                        Assert.True(s.App.cmdGrab.Enabled)
                        Assert.Equal(255, Pixel(s, 75, 75))
                        Scene("camera.bmp", Pose(300, 300))
                        s.App.cmdGrab.PerformClick()
                        ' With the shape moved to (300, 300), (75, 75) shows the background gray
                        ' 30 and the top bar now covers (275, 275).
                        Assert.Equal(30, Pixel(s, 75, 75))
                        Assert.Equal(255, Pixel(s, 275, 275))
                        Assert.Empty(s.Messages)
                    End Sub, ini)
    End Sub

    <Fact>
    Public Sub ACameraThatCannotOpenLeavesTheToolWorkingFromFiles()
        Session.Run(Sub(s)
                        Assert.False(s.App.cmdGrab.Enabled)
                        Assert.Equal({"エラー: キャプチャボードのオープンに失敗しました｡ ErrCode = 2" & vbCrLf & "画像ファイルのみの利用になります。"}, s.Messages)
                        Assert.Equal(0, s.App.fnParamaterSet(1))
                    End Sub, Camera("no-picture.ini", "missing.bmp"))
    End Sub

    <Fact>
    Public Sub AGrabThatFailsSaysSo()
        Scene("vanishing.bmp", Pose(100, 100))
        Session.Run(Sub(s)
                        IO.File.Delete(IO.Path.Combine(Folder, "vanishing.bmp"))
                        s.App.cmdGrab.PerformClick()
                        Assert.Equal({"エラー: ビデオの取込に失敗しました｡ErrCode=2"}, s.Messages)
                    End Sub, Camera("vanishing.ini", "vanishing.bmp"))
    End Sub
End Class
