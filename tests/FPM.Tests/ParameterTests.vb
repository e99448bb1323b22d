Imports FPM

''' <summary>
''' Checks how fnParamaterSet of the main window validates the settings boxes and passes them to the
''' search control. A value outside its rule gives -1 and one error message, non-numeric text gives
''' -2, and accepted values give 0 and reach the control's properties. Each case picks the filter,
''' sets a box found by name through Images.Box, then calls fnParamaterSet directly.
''' </summary>
Public Class ParameterTests
    <Theory>
    <InlineData(0, "txtRegionWidth", "16", "局所領域Wは H <= W ，(H×W) <= 255の奇数で入力してください")>
    <InlineData(0, "txtRegionHeight", "9", "局所領域Wは H <= W ，(H×W) <= 255の奇数で入力してください")>
    <InlineData(0, "txtVarThresh", "-1", "分散は0以上の値で入力してください")>
    <InlineData(0, "txtSigmoidEdgeThresh", "256", "エッジしきい値は 0～255 の間で入力してください")>
    <InlineData(0, "txtSigmoidK", "0", "曲線形状パラメータＫは0より大きい値を入力してください")>
    <InlineData(1, "txtSobelEdgeThresh", "1024", "エッジしきい値は0～1023の値を入力してください")>
    <InlineData(1, "txtSobelNmsLength", "0", "フィルタ片幅は 1～255の間で入力してください")>
    <InlineData(0, "txtCompRate", "6", "圧縮率は 0～5 の間で設定してください")>
    <InlineData(0, "txtRefineScoreThresh", "101", "スコア閾値は 0～100 の間で入力してください")>
    <InlineData(0, "txtHighCompScoreThresh", "-1", "スコア閾値は 0～100 の間で入力してください")>
    <InlineData(0, "txtErrWide", "-1", "エッジ点誤差範囲(粗サーチ)は0以上を入力してください")>
    <InlineData(0, "txtAngleMax", "180", "回転角は -180～179 の間で入力してください")>
    <InlineData(0, "txtScaleMin", "49", "スケールは 50～200 の間で入力してください")>
    <InlineData(0, "txtRefineErrWide", "-1", "エッジ点誤差範囲は 0以上の値を入力してください")>
    Public Sub AValueOutsideItsRuleIsRefusedWithItsMessage(ByVal filter As Integer, ByVal box As String, ByVal text As String, ByVal message As String)
        Session.Run(Sub(s)
                        ' Index 0 or 1 selects the filter whose boxes are then validated; the
                        ' Sobel boxes are given with 1.
                        s.App.cmbFilterSelect.SelectedIndex = filter
                        Images.Box(s.App, box).Text = text
                        Assert.Equal(-1, s.App.fnParamaterSet(1))
                        ' Both argument values refuse the bad value, yet only one message is
                        ' recorded across the two calls.
                        Assert.Equal(-1, s.App.fnParamaterSet(0))
                        Assert.Equal({"エラー: " & message}, s.Messages)
                    End Sub)
    End Sub

    <Theory>
    <InlineData("txtAreaScoreErrWideTx", "-1", "誤差範囲X画素は0画素以上を入力してください")>
    <InlineData("txtAreaScoreErrWideTy", "-1", "誤差範囲Yは0画素以上を入力してください")>
    <InlineData("txtAreaScoreErrWideTq", "-1", "誤差範囲 回転角は0度以上を入力してください")>
    <InlineData("txtAreaScoreErrWideTs", "-1", "誤差範囲 スケールは0%以上を入力してください")>
    <InlineData("txtAreaScoreErrWide", "-1", "エッジ点誤差範囲は0画素以上を入力してください")>
    <InlineData("txtAreaScoreNoiseWeight", "-1", "背景ノイズ重み係数は0以上を入力してください")>
    <InlineData("txtAreaScoreThresh", "101", "スコア閾値は 0～100 の間で入力してください")>
    <InlineData("txtLowCompScoreThresh", "101", "スコア閾値は 0～100 の間で入力してください")>
    Public Sub ValuesOfTheCheckedGroupsAreCheckedOnlyWhileTheirBoxIsTicked(ByVal box As String, ByVal text As String, ByVal message As String)
        Session.Run(Sub(s)
                        Images.Box(s.App, box).Text = text
                        ' With the ticks as the window starts, this value is not checked and 0
                        ' comes back.
                        Assert.Equal(0, s.App.fnParamaterSet(1))
                        ' After ticking area score and unticking chkHighCompScoreThresh, the same
                        ' text is entered again and now fails with its message.
                        s.App.chkAreaScoreFlag.Checked = True
                        s.App.chkHighCompScoreThresh.Checked = False
                        Images.Box(s.App, box).Text = text
                        Assert.Equal(-1, s.App.fnParamaterSet(1))
                        Assert.Equal({"エラー: " & message}, s.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub TextThatIsNoNumberFailsThroughTheControlsErrorText()
        Session.Run(Sub(s)
                        s.App.txtCompRate.Text = ""
                        ' Empty text breaks no range rule but fails as a number, giving -2 and a
                        ' message with code 0.
                        Assert.Equal(-2, s.App.fnParamaterSet(1))
                        Assert.Equal({"エラー: エラー発生(Code:0)"}, s.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AcceptedValuesReachTheMatchingControl()
        Session.Run(Sub(s)
                        s.App.txtRegionWidth.Text = "17"
                        s.App.txtRegionHeight.Text = "15"
                        s.App.txtHighCompScoreThresh.Text = "70"
                        s.App.txtLowCompScoreThresh.Text = "20"
                        s.App.txtErrWide.Text = "2"
                        s.App.txtRefineErrWide.Text = "3"
                        s.App.chkRefineFlag.Checked = False
                        s.App.txtAreaScoreNoiseWeight.Text = "0.5"
                        s.App.chkAreaScoreFlag.Checked = True
                        Assert.Equal(0, s.App.fnParamaterSet(1))
                        Dim fpm As AxFVXCOMFPMLib.AxFvxFPM = s.App.AxFvxFPM1
                        Assert.Equal(17, fpm.CorrEdge_RegionWidth)
                        ' A region width of 17 comes out as an NMS length of 8, both on the
                        ' control and written back into its box.
                        Assert.Equal(8, fpm.CorrEdge_NmsLength)
                        Assert.Equal("8", s.App.txtCorrEdge_NmsLength.Text)
                        ' The low threshold typed as 20 ends up as 70, the high threshold's value,
                        ' on the control and in its box.
                        Assert.Equal(70, fpm.LowCompScoreThresh)
                        Assert.Equal("70", s.App.txtLowCompScoreThresh.Text)
                        Assert.Equal(2, fpm.ErrWide)
                        ' Unticking refinement leaves ExecuteFlag at 0.
                        Assert.Equal(0, fpm.ExecuteFlag)
                        ' RefineErrWide comes back as 1 though 3 was typed.
                        Assert.Equal(1, fpm.RefineErrWide)
                        ' The fractional noise weight is accepted once the area score group is
                        ' ticked.
                        Assert.Equal(0.5, fpm.AreaScoreNoiseWeight)
                        Assert.Empty(s.Messages)
                    End Sub)
    End Sub
End Class
