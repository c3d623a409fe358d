''' <summary>
''' Lets the user edit page margins, orientation and the fit option, kept in shared fields so every
''' caller sees the last accepted values. setupForm fills the controls from the fields and should
''' run before the dialog is shown; OK writes the entered values back, and Cancel leaves the fields
''' unchanged.
''' </summary>
Public Class PageSetup

    Public Shared leftMargin As Integer
    Public Shared rightMargin As Integer
    Public Shared topMargin As Integer
    Public Shared bottomMargin As Integer
    Public Shared landscape As Boolean
    Public Shared fit As Boolean
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim ratio As Single = 100

        ' In metric regions the boxes hold centimetres; a ratio of 100/2.54 (about 39.37) turns
        ' 2.54 cm into 100, the same stored value as 1 inch.
        If Global.System.Globalization.RegionInfo.CurrentRegion.IsMetric Then
            ratio = ratio / 2.54
        End If

        ' CDbl throws on text that isn't a number, and CInt rounds to the nearest integer.
        leftMargin = CInt(CDbl(ntbLeftMargin.Text) * ratio)
        rightMargin = CInt(CDbl(ntbRightMargin.Text) * ratio)
        topMargin = CInt(CDbl(ntbTopMargin.Text) * ratio)
        bottomMargin = CInt(CDbl(ntbBottomMargin.Text) * ratio)

        landscape = rbLandscape.Checked

        fit = cbFit.Checked

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Public Sub setupForm()
        ' The fit box is shown only when fit is already set.
        cbFit.Visible = fit
        Dim ratio As Single = 100

        If Global.System.Globalization.RegionInfo.CurrentRegion.IsMetric Then
            ratio = ratio / 2.54
        End If

        ' This undoes the OK conversion, so a stored 100 shows as 1.00 inch or 2.54 cm.
        ntbBottomMargin.Text = (bottomMargin / ratio).ToString("F2")
        ntbLeftMargin.Text = (leftMargin / ratio).ToString("F2")
        ntbRightMargin.Text = (rightMargin / ratio).ToString("F2")
        ntbTopMargin.Text = (topMargin / ratio).ToString("F2")

        If landscape Then
            rbLandscape.Checked = True
        Else
            rbPortrait.Checked = True
        End If

    End Sub
End Class
