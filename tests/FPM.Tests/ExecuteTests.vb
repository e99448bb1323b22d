Imports FPM
Imports FVDATASLib

''' <summary>
''' Runs the pattern search on one picture holding the registered shape and three changed copies. It
''' checks the hits, the result text, overlay drawing counts and error messages, and also covers
''' edge display and the pattern edge window. Prepare loads the picture and registers the pattern
''' the searches rely on, and Results reads the hits back from the search control.
''' </summary>
Public Class ExecuteTests
    ''' <summary>
    ''' Four copies: plain at (100, 100), turned 10 degrees, scaled by 1.08, and turned -5 degrees
    ''' with a clutter bar.
    ''' </summary>
    Private Shared ReadOnly Picture As String = Scene("execute.bmp", Pose(100, 100), Pose(340, 130, 10), Pose(250, 340, 0, 1.08F), Pose(420, 360, -5, 1, True))

    Private Shared Sub Prepare(ByVal s As Session)
        s.LoadImage(Picture)
        ' The rectangle 30..170 frames the copy at (100, 100), and that centre is the reference
        ' point, so the pattern is 141 pixels square.
        s.RegisterPattern(30, 30, 170, 170, New Point(100, 100))
    End Sub

    Private Shared Function Results(ByVal s As Session) As List(Of FvSearchResult)
        Dim group As New FvSearchResultGroup
        s.App.AxFvxFPM1.GetResult(-1, group)
        Return group.Results
    End Function

    Private Shared Sub Found(ByVal hits As List(Of FvSearchResult), ByVal x As Double, ByVal y As Double, ByVal angle As Double, ByVal scale As Double)
        ' A hit matches when x, y, angle and magnification each lie within 1; magnification is in
        ' percent, so a Pose scale of 1.08 is expected as 108.
        Assert.Contains(hits, Function(h) Math.Abs(h.x - x) <= 1 AndAlso Math.Abs(h.y - y) <= 1 AndAlso Math.Abs(h.angle - angle) <= 1 AndAlso Math.Abs(h.Magnification - scale) <= 1)
    End Sub

    <Fact>
    Public Sub ExecuteFindsThePatternItsRotatedAndScaledCopiesAndListsThem()
        Session.Run(Sub(s)
                        Prepare(s)
                        s.App.cmdExecute.PerformClick()
                        Dim hits As List(Of FvSearchResult) = Results(s)
                        Assert.Equal(4, hits.Count)
                        Found(hits, 100, 100, 0, 100)
                        Found(hits, 340, 130, 10, 100)
                        Found(hits, 250, 340, 0, 108)
                        Found(hits, 420, 360, -5, 100)
                        Assert.Contains("サーチ個数 : 4", s.App.txtResult.Text)
                        Assert.Contains("000  ", s.App.txtResult.Text)
                        ' Overlay 0 ends with 2 drawings plus 2 for each of the 4 hits.
                        Assert.Equal(2 + 2 * 4, Overlay(s.App.AxFvxDisplayEx1, 0))
                        Assert.Empty(s.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub TheAreaScoreDropsACopyWithClutterInsideItsArea()
        Session.Run(Sub(s)
                        Prepare(s)
                        s.App.chkAreaScoreFlag.Checked = True
                        s.App.txtAreaScoreThresh.Text = "97"
                        s.App.cmdExecute.PerformClick()
                        Dim kept As List(Of FvSearchResult) = Results(s)
                        Assert.Equal(3, kept.Count)
                        ' Only the cluttered copy at x = 420 falls below the area score threshold
                        ' of 97.
                        Assert.DoesNotContain(kept, Function(h) Math.Abs(h.x - 420) < 5)
                        Assert.Contains("-----スコア再計算(緑)", s.App.txtResult.Text)
                        Assert.Contains("個数 : 3", s.App.txtResult.Text)
                        ' The 10 drawings of the search stay, and rescoring adds 1 more plus 2 for
                        ' each of the 3 kept hits: 17 in all.
                        Assert.Equal(2 + 2 * 4 + 1 + 2 * 3, Overlay(s.App.AxFvxDisplayEx1, 0))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ExecuteFailsWithoutAPatternAndOnARegionOutsideTheImage()
        Dim small As String = TempPath("small.bmp")
        ' A 100×80 all-zero image, smaller than the 30..170 pattern rectangle, so the registered
        ' region lies partly outside it.
        AxFVXCOMFILEACCESSLib.AxFvxFileAccess.WriteGray8(small, 100, 80, New Byte(100 * 80 - 1) {})
        Session.Run(Sub(s)
                        ' This run happens before any pattern is registered; it and the run on the
                        ' small image each add the same message.
                        s.App.cmdExecute.PerformClick()
                        Prepare(s)
                        s.LoadImage(small)
                        s.App.cmdExecute.PerformClick()
                        Assert.Equal({"エラー: 実行失敗しました｡ ErrCode = 5005" & vbCrLf, "エラー: 実行失敗しました｡ ErrCode = 5005" & vbCrLf}, s.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub EdgeDisplayDrawsTheEdgesOfTheChosenFilterAndClearingRemovesThem()
        Session.Run(Sub(s)
                        Prepare(s)
                        s.App.CmdImageEdgeDisp.PerformClick()
                        Assert.Equal(2, Overlay(s.App.AxFvxDisplayEx1, 1))
                        Dim sigmoid As New FvPointGroup, sobel As New FvPointGroup
                        s.App.AxFvxFPM1.GetEdgeData(s.App.AxFvxImage1.GetOcx, sigmoid)
                        ' The default filter (index 0) finds between 1500 and 4000 edge points on
                        ' this picture; filter index 1 is held to the same range.
                        Assert.InRange(sigmoid.Count, 1500, 4000)
                        s.App.cmbFilterSelect.SelectedIndex = 1
                        s.App.CmdImageEdgeDisp.PerformClick()
                        s.App.AxFvxFPM1.GetEdgeData(s.App.AxFvxImage1.GetOcx, sobel)
                        Assert.Equal(1, s.App.AxFvxFPM1.SelectFilter)
                        Assert.InRange(sobel.Count, 1500, 4000)
                        s.App.cmdImageCls.PerformClick()
                        Assert.Equal(0, Overlay(s.App.AxFvxDisplayEx1, 1))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ThePatternEdgeWindowShowsEdgesCentreMarkFilterAndZoom()
        Session.Run(Sub(s)
                        Prepare(s)
                        s.App.cmdDispCenterMark.PerformClick()
                        Dim w As FrmPtnDisp = Application.OpenForms.OfType(Of FrmPtnDisp)().Single()
                        Assert.Equal("Filter:相関エッジ", w.lblSelectFilter.Text)
                        ' The reference point 100 sits 70 pixels inside the 30..170 rectangle on
                        ' both axes.
                        Assert.Equal("通知位置( 70.0, 70.0 )", w.lblCenterMark.Text)
                        Assert.Equal(3, Overlay(w.AxFvxDisplayEx1, 0))
                        Assert.Equal(141, w.AxFvxDisplayEx1.Width)
                        ' Thumb position 3 gives magnification 2.0, doubling the 141-pixel display
                        ' width to 282.
                        Scrolled(w.HScrlImageScale, 3)
                        Assert.Equal("×2.0", w.lblImageScale.Text)
                        Assert.Equal(2.0, w.AxFvxDisplayEx1.Magnification)
                        Assert.Equal(282, w.AxFvxDisplayEx1.Width)
                        w.chkEdgeDisp.Checked = False
                        ' Turning edges off removes one of the 3 drawings in overlay 0.
                        Assert.Equal(2, Overlay(w.AxFvxDisplayEx1, 0))
                        w.Close()
                        ' Closing first keeps Single valid: the reopened window is the only one
                        ' and shows the newly chosen filter.
                        s.App.cmbFilterSelect.SelectedIndex = 1
                        s.App.cmdDispCenterMark.PerformClick()
                        Assert.Equal("Filter:ソーベル", Application.OpenForms.OfType(Of FrmPtnDisp)().Single().lblSelectFilter.Text)
                    End Sub)
    End Sub
End Class
