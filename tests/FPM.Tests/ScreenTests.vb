Imports FPM

''' <summary>
''' Each test drives the main window through its controls and checks what the display and the other
''' controls show; Session.Run starts it with no camera.
''' </summary>
Public Class ScreenTests
    <Fact>
    Public Sub ZoomFollowsTheScrollBar()
        Session.Run(Sub(s)
                        ' Scroll bar position 3 is expected to give magnification 2.0, and the
                        ' scale label must match exactly, trailing space included.
                        Scrolled(s.App.HScroll1, 3)
                        Assert.Equal(2.0, s.App.AxFvxDisplayEx1.Magnification)
                        Assert.Equal("×2.0 ", s.App.lblImageScale.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AScopeFollowsItsCheckBox()
        Session.Run(Sub(s)
                        s.App.chkAscope.Checked = True
                        Assert.Equal(1, s.App.AxFvxDisplayEx1.AScopeMode)
                        s.App.chkAscope.Checked = False
                        Assert.Equal(0, s.App.AxFvxDisplayEx1.AScopeMode)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ResetClearsTheResultsAndTheirOverlay()
        Session.Run(Sub(s)
                        s.App.txtResult.Text = "old results"
                        ' Drawing on overlay layers 0 and 1 shows that the clear touches only one
                        ' of them.
                        s.App.AxFvxDisplayEx1.DrawData(0, New FVDATASLib.FvPoint)
                        s.App.AxFvxDisplayEx1.DrawData(1, New FVDATASLib.FvPoint)
                        s.App.cmdResultTextClear.PerformClick()
                        Assert.Equal("", s.App.txtResult.Text)
                        Assert.Equal(0, Overlay(s.App.AxFvxDisplayEx1, 0))
                        ' Layer 1 keeps its drawing after the clear; only the result text and
                        ' layer 0 are reset.
                        Assert.Equal(1, Overlay(s.App.AxFvxDisplayEx1, 1))
                    End Sub)
    End Sub

    <Fact>
    Public Sub FilterChoiceSwapsTheSigmoidAndSobelGroups()
        Session.Run(Sub(s)
                        s.App.cmbFilterSelect.SelectedIndex = 1
                        Assert.True(s.App.FrmSobel.Visible)
                        Assert.False(s.App.FrmSigmoido.Visible)
                        ' The detail frames sit on the second tab page, and a control on a hidden
                        ' page reports Visible as False, so the page is selected before they are
                        ' checked.
                        s.App.TabControl1.SelectedIndex = 1
                        Assert.True(s.App.frmSobelDetail.Visible)
                        Assert.False(s.App.frmSigmoidoDetail.Visible)
                        ' Switching the filter back to 0 must swap the detail frames as well,
                        ' while the tab stays where it is.
                        s.App.cmbFilterSelect.SelectedIndex = 0
                        Assert.True(s.App.frmSigmoidoDetail.Visible)
                        Assert.False(s.App.frmSobelDetail.Visible)
                    End Sub)
    End Sub

    <Fact>
    Public Sub CheckBoxesEnableTheirGroups()
        Session.Run(Sub(s)
                        s.App.chkRefineFlag.Checked = False
                        Assert.False(s.App.frmRefine.Enabled)
                        Assert.False(s.App.txtRefineScoreThresh.Enabled)
                        s.App.chkAreaScoreFlag.Checked = True
                        Assert.True(s.App.FrmAreaScore.Enabled)
                        Assert.True(s.App.txtAreaScoreThresh.Enabled)
                        Assert.True(s.App.lblAreaScoreErrWideTq.Enabled)
                        ' This check box works the other way round: ticking it disables the low
                        ' threshold box, and clearing it enables the box.
                        s.App.chkHighCompScoreThresh.Checked = False
                        Assert.True(s.App.txtLowCompScoreThresh.Enabled)
                        s.App.chkHighCompScoreThresh.Checked = True
                        Assert.False(s.App.txtLowCompScoreThresh.Enabled)
                    End Sub)
    End Sub

    <Fact>
    Public Sub KeyFiltersLetOnlyTheirCharactersThrough()
        Session.Run(Sub(s)
                        For Each box As TextBox In {s.App.txtSobelEdgeThresh, s.App.txtRegionWidth, s.App.txtSearchNum}
                            Assert.True(Typed(box, "7"c))
                            ' ChrW(8) is backspace, which every integer box must let through along
                            ' with digits, while letters, minus signs and decimal points are
                            ' refused.
                            Assert.True(Typed(box, ChrW(8)))
                            Assert.False(Typed(box, "a"c))
                            Assert.False(Typed(box, "-"c))
                            Assert.False(Typed(box, "."c))
                        Next
                        ' The angle boxes take a minus sign but no decimal point, and the noise
                        ' weight takes a decimal point but no minus sign.
                        Assert.True(Typed(s.App.txtAngleMin, "-"c))
                        Assert.False(Typed(s.App.txtAngleMax, "."c))
                        Assert.True(Typed(s.App.txtAreaScoreNoiseWeight, "."c))
                        Assert.False(Typed(s.App.txtAreaScoreNoiseWeight, "-"c))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ResizeLaysOutTheDisplayResultsAndButtons()
        Session.Run(Sub(s)
                        ' Setting Size triggers the resize layout; in a window 1100 wide, a
                        ' display whose Left were 10 would be 1100 - 10 - 20 = 1070 wide.
                        s.App.Size = New Size(1100, 760)
                        Dim d As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx = s.App.AxFvxDisplayEx1
                        Assert.Equal(s.App.Width - d.Left - 20, d.Width)
                        ' The display's height leaves room for the result box plus 55 pixels; the
                        ' result box is 100 narrower than the display and sits 10 below it, with
                        ' the button frame 10 to its right.
                        Assert.Equal(s.App.Height - d.Top - s.App.txtResult.Height - 55, d.Height)
                        Assert.Equal(d.Width - 100, s.App.txtResult.Width)
                        Assert.Equal(d.Bottom + 10, s.App.txtResult.Top)
                        Assert.Equal(s.App.txtResult.Right + 10, s.App.FrmRightDown.Left)
                    End Sub)
    End Sub
End Class
