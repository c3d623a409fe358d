Partial Class AdvancedAnalysisParameters
    Inherits System.Windows.Forms.Form

    Public WithEvents ntbChannel4FFTStart As NumericTextBox
    Public WithEvents ntbChannel3FFTStart As NumericTextBox
    Public WithEvents ntbChannel1FFTStart As NumericTextBox
    Public WithEvents ntbChannel2FFTStart As NumericTextBox
    Public WithEvents ntbChannel1IntFilter As NumericTextBox
    Public WithEvents ntbChannel1IntScale As NumericTextBox
    Public WithEvents ntbChannel1DifScale As NumericTextBox
    Public WithEvents ntbChannel2FFTEnd As NumericTextBox
    Public WithEvents ntbChannel1FFTEnd As NumericTextBox
    Public WithEvents ntbChannel3FFTEnd As NumericTextBox
    Public WithEvents ntbChannel6FFTEnd As NumericTextBox
    Public WithEvents ntbChannel6FFTStart As NumericTextBox
    Public WithEvents ntbChannel5FFTEnd As NumericTextBox
    Public WithEvents ntbChannel5FFTStart As NumericTextBox
    Public WithEvents ntbChannel4FFTEnd As NumericTextBox
    Public WithEvents ntbChannel7FFTStart As NumericTextBox
    Public WithEvents ntbChannel7FFTEnd As NumericTextBox
    Public WithEvents ntbChannel8FFTStart As NumericTextBox
    Public WithEvents ntbChannel8FFTEnd As NumericTextBox
    Public WithEvents ntbChannel2IntFilter As NumericTextBox
    Public WithEvents ntbChannel3IntFilter As NumericTextBox
    Public WithEvents ntbChannel4IntFilter As NumericTextBox
    Public WithEvents ntbChannel5IntFilter As NumericTextBox
    Public WithEvents ntbChannel6IntFilter As NumericTextBox
    Public WithEvents ntbChannel7IntFilter As NumericTextBox
    Public WithEvents ntbChannel8IntFilter As NumericTextBox
    Public WithEvents ntbChannel2IntScale As NumericTextBox
    Public WithEvents ntbChannel3IntScale As NumericTextBox
    Public WithEvents ntbChannel4IntScale As NumericTextBox
    Public WithEvents ntbChannel5IntScale As NumericTextBox
    Public WithEvents ntbChannel6IntScale As NumericTextBox
    Public WithEvents ntbChannel7IntScale As NumericTextBox
    Public WithEvents ntbChannel8IntScale As NumericTextBox
End Class
