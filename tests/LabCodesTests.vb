Public Class LabCodesTests
    <Fact>
    Public Sub WrongLabCodeIsRefusedAndNothingIsStored()
        LabCodes_Licenses.createCodes()
        AppMy.Settings.LabPassword = ""
        Using closer As New ModalCloser, form As New LabCodes
            form.Show()
            form.tbLabCode.Text = "12345"
            form.tbLicenseCode.Text = "99999"
            form.OK_Button.PerformClick()
            Assert.Contains("Invalid Lab Code", closer.AllText)
            Assert.Equal("", AppMy.Settings.LabPassword)
            Assert.True(form.Visible)
        End Using
    End Sub
End Class
