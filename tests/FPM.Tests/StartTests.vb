Imports FPM

Public Class StartTests
    <Fact>
    Public Sub StartsBehindTheLicenceWithTheControlDefaults()
        ' With the licence answered Yes and no camera chosen, the window must come up with the FPM
        ' control's defaults in its text boxes and no message box raised.
        Session.Run(Sub(s)
                        Assert.Equal(CStr(s.App.AxFvxFPM1.CorrEdge_RegionWidth), s.App.txtRegionWidth.Text)
                        Assert.Equal("3", s.App.txtCorrEdge_NmsLength.Text)
                        Assert.Equal(s.App.txtHighCompScoreThresh.Text, s.App.txtLowCompScoreThresh.Text)
                        Assert.Equal(0, s.App.cmbFilterSelect.SelectedIndex)
                        Assert.True(s.App.chkRefineFlag.Checked)
                        Assert.False(s.App.chkAreaScoreFlag.Checked)
                        Assert.False(s.App.txtAreaScoreThresh.Enabled)
                        ' Grab stays disabled because the session ticks the no-camera option.
                        Assert.False(s.App.cmdGrab.Enabled)
                        Assert.Equal(511, s.App.AxFvxFPM1.InpArea_EX)
                        Assert.Equal(0, s.App.fnParamaterSet(1))
                        Assert.Empty(s.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub NoAtTheLicenceEndsTheProgram()
        ' Runs this assembly as its own program under mono, where Session.Main answers No and
        ' prints its line only if the main window shows.
        Dim child As New Diagnostics.ProcessStartInfo("mono", """" & GetType(Session).Assembly.Location & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Diagnostics.Process = Diagnostics.Process.Start(child)
            ' Reading the output to its end before waiting keeps the child from blocking on a full
            ' pipe.
            Dim output As String = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(60000))
            Assert.DoesNotContain("main window shown", output)
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub
End Class
