Imports FPM

Public Class StartTests
    <Fact>
    Public Sub StartsBehindTheLicenceWithTheControlDefaults()
        Session.Run(Sub(s)
                        Assert.Equal("7", s.App.txtRegionWidth.Text)
                        Assert.Equal(0, s.App.cmbFilterSelect.SelectedIndex)
                        Assert.True(s.App.FrmSigmoido.Visible)
                        Assert.False(s.App.FrmSobel.Visible)
                        Assert.False(s.App.cmdGrab.Enabled)
                        Assert.Equal("3", s.App.txtCorrEdge_NmsLength.Text)
                        Assert.Equal(0, s.App.fnParamaterSet(1))
                        Assert.Empty(s.Messages)
                    End Sub)
    End Sub
End Class
