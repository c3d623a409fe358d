Public Class ChannelsToShow

    Private Sub ChannelsToShow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Shows the saved choices for waveform, histogram and bargraph records.
        cbWFAcoustic.Checked = My.Settings.WFShowAcoustic
        cbWFRadial.Checked = My.Settings.WFShowRadial
        cbWFVertical.Checked = My.Settings.WFShowVertical
        cbWFTransverse.Checked = My.Settings.WFShowTransverse
        cbWFVS.Checked = My.Settings.WFShowVS
        cbWFAcoustic2.Checked = My.Settings.WFShowAcoustic2
        cbWFRadial2.Checked = My.Settings.WFShowRadial2
        cbWFVertical2.Checked = My.Settings.WFShowVertical2
        cbWFTransverse2.Checked = My.Settings.WFShowTransverse2
        cbWFVS2.Checked = My.Settings.WFShowVS2
        cbHIAcoustic.Checked = My.Settings.HIShowAcoustic
        cbHIRadial.Checked = My.Settings.HIShowRadial
        cbHIVertical.Checked = My.Settings.HIShowVertical
        cbHITransverse.Checked = My.Settings.HIShowTransverse
        cbHIVS.Checked = My.Settings.HIShowVS
        cbHIAcoustic2.Checked = My.Settings.HIShowAcoustic2
        cbHIRadial2.Checked = My.Settings.HIShowRadial2
        cbHIVertical2.Checked = My.Settings.HIShowVertical2
        cbHITransverse2.Checked = My.Settings.HIShowTransverse2
        cbHIVS2.Checked = My.Settings.HIShowVS2
        cbBGAcoustic.Checked = My.Settings.BGShowAcoustic
        cbBGSeismic.Checked = My.Settings.BGShowSeismic
        cbBGVS.Checked = My.Settings.BGShowVS

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        My.Settings.WFShowAcoustic = cbWFAcoustic.Checked
        My.Settings.WFShowRadial = cbWFRadial.Checked
        My.Settings.WFShowVertical = cbWFVertical.Checked
        My.Settings.WFShowTransverse = cbWFTransverse.Checked
        My.Settings.WFShowVS = cbWFVS.Checked
        My.Settings.WFShowAcoustic2 = cbWFAcoustic2.Checked
        My.Settings.WFShowRadial2 = cbWFRadial2.Checked
        My.Settings.WFShowVertical2 = cbWFVertical2.Checked
        My.Settings.WFShowTransverse2 = cbWFTransverse2.Checked
        My.Settings.WFShowVS2 = cbWFVS2.Checked
        My.Settings.HIShowAcoustic = cbHIAcoustic.Checked
        My.Settings.HIShowRadial = cbHIRadial.Checked
        My.Settings.HIShowVertical = cbHIVertical.Checked
        My.Settings.HIShowTransverse = cbHITransverse.Checked
        My.Settings.HIShowVS = cbHIVS.Checked
        My.Settings.HIShowAcoustic2 = cbHIAcoustic2.Checked
        My.Settings.HIShowRadial2 = cbHIRadial2.Checked
        My.Settings.HIShowVertical2 = cbHIVertical2.Checked
        My.Settings.HIShowTransverse2 = cbHITransverse2.Checked
        My.Settings.HIShowVS2 = cbHIVS2.Checked
        My.Settings.BGShowAcoustic = cbBGAcoustic.Checked
        My.Settings.BGShowSeismic = cbBGSeismic.Checked
        My.Settings.BGShowVS = cbBGVS.Checked

        My.Settings.Save()

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

End Class
