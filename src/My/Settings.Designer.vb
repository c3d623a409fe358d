Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.11.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DataFolder() As String
            Get
                Return CType(Me("DataFolder"),String)
            End Get
            Set
                Me("DataFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("in/s")>  _
        Public Property SeismicUnits() As String
            Get
                Return CType(Me("SeismicUnits"),String)
            End Get
            Set
                Me("SeismicUnits") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("dB")>  _
        Public Property AcousticUnits() As String
            Get
                Return CType(Me("AcousticUnits"),String)
            End Get
            Set
                Me("AcousticUnits") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowThumbnails() As Boolean
            Get
                Return CType(Me("ShowThumbnails"),Boolean)
            End Get
            Set
                Me("ShowThumbnails") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Radial #1")>  _
        Public Property Channel2() As String
            Get
                Return CType(Me("Channel2"),String)
            End Get
            Set
                Me("Channel2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Vertical #1")>  _
        Public Property Channel3() As String
            Get
                Return CType(Me("Channel3"),String)
            End Get
            Set
                Me("Channel3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Transverse #1")>  _
        Public Property Channel4() As String
            Get
                Return CType(Me("Channel4"),String)
            End Get
            Set
                Me("Channel4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1.5625")>  _
        Public Property ImageResolution() As Single
            Get
                Return CType(Me("ImageResolution"),Single)
            End Get
            Set
                Me("ImageResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property SeismicFFTStart() As Integer
            Get
                Return CType(Me("SeismicFFTStart"),Integer)
            End Get
            Set
                Me("SeismicFFTStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property SeismicFFTEnd() As Integer
            Get
                Return CType(Me("SeismicFFTEnd"),Integer)
            End Get
            Set
                Me("SeismicFFTEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property CurvesStart() As Integer
            Get
                Return CType(Me("CurvesStart"),Integer)
            End Get
            Set
                Me("CurvesStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property CurvesEnd() As Integer
            Get
                Return CType(Me("CurvesEnd"),Integer)
            End Get
            Set
                Me("CurvesEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UseLastCalDate() As Boolean
            Get
                Return CType(Me("UseLastCalDate"),Boolean)
            End Get
            Set
                Me("UseLastCalDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property IncludeDisplacement() As Boolean
            Get
                Return CType(Me("IncludeDisplacement"),Boolean)
            End Get
            Set
                Me("IncludeDisplacement") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property IncludePreTrigger() As Boolean
            Get
                Return CType(Me("IncludePreTrigger"),Boolean)
            End Get
            Set
                Me("IncludePreTrigger") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("AM/PM")>  _
        Public Property TimeFormat() As String
            Get
                Return CType(Me("TimeFormat"),String)
            End Get
            Set
                Me("TimeFormat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Comma")>  _
        Public Property SaveAsDelimiter() As String
            Get
                Return CType(Me("SaveAsDelimiter"),String)
            End Get
            Set
                Me("SaveAsDelimiter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Text")>  _
        Public Property SaveAsType() As String
            Get
                Return CType(Me("SaveAsType"),String)
            End Get
            Set
                Me("SaveAsType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property WFColorAcoustic() As Global.System.Drawing.Color
            Get
                Return CType(Me("WFColorAcoustic"),Global.System.Drawing.Color)
            End Get
            Set
                Me("WFColorAcoustic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property WFColorRadial() As Global.System.Drawing.Color
            Get
                Return CType(Me("WFColorRadial"),Global.System.Drawing.Color)
            End Get
            Set
                Me("WFColorRadial") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property WFColorVertical() As Global.System.Drawing.Color
            Get
                Return CType(Me("WFColorVertical"),Global.System.Drawing.Color)
            End Get
            Set
                Me("WFColorVertical") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property WFColorTransverse() As Global.System.Drawing.Color
            Get
                Return CType(Me("WFColorTransverse"),Global.System.Drawing.Color)
            End Get
            Set
                Me("WFColorTransverse") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property WFColorVS() As Global.System.Drawing.Color
            Get
                Return CType(Me("WFColorVS"),Global.System.Drawing.Color)
            End Get
            Set
                Me("WFColorVS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UseHeadings() As Boolean
            Get
                Return CType(Me("UseHeadings"),Boolean)
            End Get
            Set
                Me("UseHeadings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property WFIncludeFFT() As Boolean
            Get
                Return CType(Me("WFIncludeFFT"),Boolean)
            End Get
            Set
                Me("WFIncludeFFT") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property WFIncludeCurves() As Boolean
            Get
                Return CType(Me("WFIncludeCurves"),Boolean)
            End Get
            Set
                Me("WFIncludeCurves") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WFShowAcoustic() As Boolean
            Get
                Return CType(Me("WFShowAcoustic"),Boolean)
            End Get
            Set
                Me("WFShowAcoustic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WFShowRadial() As Boolean
            Get
                Return CType(Me("WFShowRadial"),Boolean)
            End Get
            Set
                Me("WFShowRadial") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WFShowVertical() As Boolean
            Get
                Return CType(Me("WFShowVertical"),Boolean)
            End Get
            Set
                Me("WFShowVertical") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WFShowTransverse() As Boolean
            Get
                Return CType(Me("WFShowTransverse"),Boolean)
            End Get
            Set
                Me("WFShowTransverse") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property WFShowVS() As Boolean
            Get
                Return CType(Me("WFShowVS"),Boolean)
            End Get
            Set
                Me("WFShowVS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property MarginLeft() As Integer
            Get
                Return CType(Me("MarginLeft"),Integer)
            End Get
            Set
                Me("MarginLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property MarginRight() As Integer
            Get
                Return CType(Me("MarginRight"),Integer)
            End Get
            Set
                Me("MarginRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property MarginBottom() As Integer
            Get
                Return CType(Me("MarginBottom"),Integer)
            End Get
            Set
                Me("MarginBottom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property MarginTop() As Integer
            Get
                Return CType(Me("MarginTop"),Integer)
            End Get
            Set
                Me("MarginTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Landscape() As Boolean
            Get
                Return CType(Me("Landscape"),Boolean)
            End Get
            Set
                Me("Landscape") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 9.75pt, style=Bold")>  _
        Public Property FontHeading() As Global.System.Drawing.Font
            Get
                Return CType(Me("FontHeading"),Global.System.Drawing.Font)
            End Get
            Set
                Me("FontHeading") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 8.25pt")>  _
        Public Property FontSeismographData() As Global.System.Drawing.Font
            Get
                Return CType(Me("FontSeismographData"),Global.System.Drawing.Font)
            End Get
            Set
                Me("FontSeismographData") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 8.25pt")>  _
        Public Property FontGraph() As Global.System.Drawing.Font
            Get
                Return CType(Me("FontGraph"),Global.System.Drawing.Font)
            End Get
            Set
                Me("FontGraph") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property FontHeadingColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("FontHeadingColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("FontHeadingColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property FontSeismographDataColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("FontSeismographDataColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("FontSeismographDataColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property FontGraphColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("FontGraphColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("FontGraphColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LogoPath() As String
            Get
                Return CType(Me("LogoPath"),String)
            End Get
            Set
                Me("LogoPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property LogoWidth() As Single
            Get
                Return CType(Me("LogoWidth"),Single)
            End Get
            Set
                Me("LogoWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property LogoHeight() As Single
            Get
                Return CType(Me("LogoHeight"),Single)
            End Get
            Set
                Me("LogoHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LogoPosition() As String
            Get
                Return CType(Me("LogoPosition"),String)
            End Get
            Set
                Me("LogoPosition") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property LogoPositionX() As Single
            Get
                Return CType(Me("LogoPositionX"),Single)
            End Get
            Set
                Me("LogoPositionX") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property LogoPositionY() As Single
            Get
                Return CType(Me("LogoPositionY"),Single)
            End Get
            Set
                Me("LogoPositionY") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UseLogo() As Boolean
            Get
                Return CType(Me("UseLogo"),Boolean)
            End Get
            Set
                Me("UseLogo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property BGColorSeismic() As Global.System.Drawing.Color
            Get
                Return CType(Me("BGColorSeismic"),Global.System.Drawing.Color)
            End Get
            Set
                Me("BGColorSeismic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property HIColorAcoustic() As Global.System.Drawing.Color
            Get
                Return CType(Me("HIColorAcoustic"),Global.System.Drawing.Color)
            End Get
            Set
                Me("HIColorAcoustic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property HIColorRadial() As Global.System.Drawing.Color
            Get
                Return CType(Me("HIColorRadial"),Global.System.Drawing.Color)
            End Get
            Set
                Me("HIColorRadial") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property HIColorVertical() As Global.System.Drawing.Color
            Get
                Return CType(Me("HIColorVertical"),Global.System.Drawing.Color)
            End Get
            Set
                Me("HIColorVertical") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property HIColorTransverse() As Global.System.Drawing.Color
            Get
                Return CType(Me("HIColorTransverse"),Global.System.Drawing.Color)
            End Get
            Set
                Me("HIColorTransverse") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property HIColorVS() As Global.System.Drawing.Color
            Get
                Return CType(Me("HIColorVS"),Global.System.Drawing.Color)
            End Get
            Set
                Me("HIColorVS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property BGColorAcoustic() As Global.System.Drawing.Color
            Get
                Return CType(Me("BGColorAcoustic"),Global.System.Drawing.Color)
            End Get
            Set
                Me("BGColorAcoustic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property BGColorVS() As Global.System.Drawing.Color
            Get
                Return CType(Me("BGColorVS"),Global.System.Drawing.Color)
            End Get
            Set
                Me("BGColorVS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property RRColorNormal() As Global.System.Drawing.Color
            Get
                Return CType(Me("RRColorNormal"),Global.System.Drawing.Color)
            End Get
            Set
                Me("RRColorNormal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property RRColorTests() As Global.System.Drawing.Color
            Get
                Return CType(Me("RRColorTests"),Global.System.Drawing.Color)
            End Get
            Set
                Me("RRColorTests") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property RRColorBad() As Global.System.Drawing.Color
            Get
                Return CType(Me("RRColorBad"),Global.System.Drawing.Color)
            End Get
            Set
                Me("RRColorBad") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property HIIncludeCurves() As Boolean
            Get
                Return CType(Me("HIIncludeCurves"),Boolean)
            End Get
            Set
                Me("HIIncludeCurves") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HIShowAcoustic() As Boolean
            Get
                Return CType(Me("HIShowAcoustic"),Boolean)
            End Get
            Set
                Me("HIShowAcoustic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HIShowRadial() As Boolean
            Get
                Return CType(Me("HIShowRadial"),Boolean)
            End Get
            Set
                Me("HIShowRadial") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HIShowTransverse() As Boolean
            Get
                Return CType(Me("HIShowTransverse"),Boolean)
            End Get
            Set
                Me("HIShowTransverse") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HIShowVertical() As Boolean
            Get
                Return CType(Me("HIShowVertical"),Boolean)
            End Get
            Set
                Me("HIShowVertical") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property HIShowVS() As Boolean
            Get
                Return CType(Me("HIShowVS"),Boolean)
            End Get
            Set
                Me("HIShowVS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BGShowAcoustic() As Boolean
            Get
                Return CType(Me("BGShowAcoustic"),Boolean)
            End Get
            Set
                Me("BGShowAcoustic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BGShowSeismic() As Boolean
            Get
                Return CType(Me("BGShowSeismic"),Boolean)
            End Get
            Set
                Me("BGShowSeismic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BGShowVS() As Boolean
            Get
                Return CType(Me("BGShowVS"),Boolean)
            End Get
            Set
                Me("BGShowVS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Automatic")>  _
        Public Property BGTimeMarks() As String
            Get
                Return CType(Me("BGTimeMarks"),String)
            End Get
            Set
                Me("BGTimeMarks") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CurvesMinimum() As Single
            Get
                Return CType(Me("CurvesMinimum"),Single)
            End Get
            Set
                Me("CurvesMinimum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WFCurvesSelectedItem() As String
            Get
                Return CType(Me("WFCurvesSelectedItem"),String)
            End Get
            Set
                Me("WFCurvesSelectedItem") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property HICurvesSelectedItem() As String
            Get
                Return CType(Me("HICurvesSelectedItem"),String)
            End Get
            Set
                Me("HICurvesSelectedItem") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property AcousticFFTStart() As Integer
            Get
                Return CType(Me("AcousticFFTStart"),Integer)
            End Get
            Set
                Me("AcousticFFTStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property AcousticFFTEnd() As Integer
            Get
                Return CType(Me("AcousticFFTEnd"),Integer)
            End Get
            Set
                Me("AcousticFFTEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryName() As Boolean
            Get
                Return CType(Me("SummaryName"),Boolean)
            End Get
            Set
                Me("SummaryName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummaryNumber() As Boolean
            Get
                Return CType(Me("SummaryNumber"),Boolean)
            End Get
            Set
                Me("SummaryNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummaryDate() As Boolean
            Get
                Return CType(Me("SummaryDate"),Boolean)
            End Get
            Set
                Me("SummaryDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummarySN() As Boolean
            Get
                Return CType(Me("SummarySN"),Boolean)
            End Get
            Set
                Me("SummarySN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryType() As Boolean
            Get
                Return CType(Me("SummaryType"),Boolean)
            End Get
            Set
                Me("SummaryType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryCalDate() As Boolean
            Get
                Return CType(Me("SummaryCalDate"),Boolean)
            End Get
            Set
                Me("SummaryCalDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummarySeismicRange() As Boolean
            Get
                Return CType(Me("SummarySeismicRange"),Boolean)
            End Get
            Set
                Me("SummarySeismicRange") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryHeadings() As Boolean
            Get
                Return CType(Me("SummaryHeadings"),Boolean)
            End Get
            Set
                Me("SummaryHeadings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummarySeismic() As Boolean
            Get
                Return CType(Me("SummarySeismic"),Boolean)
            End Get
            Set
                Me("SummarySeismic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummaryAcoustic() As Boolean
            Get
                Return CType(Me("SummaryAcoustic"),Boolean)
            End Get
            Set
                Me("SummaryAcoustic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummaryRadial() As Boolean
            Get
                Return CType(Me("SummaryRadial"),Boolean)
            End Get
            Set
                Me("SummaryRadial") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummaryVertical() As Boolean
            Get
                Return CType(Me("SummaryVertical"),Boolean)
            End Get
            Set
                Me("SummaryVertical") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummaryTransverse() As Boolean
            Get
                Return CType(Me("SummaryTransverse"),Boolean)
            End Get
            Set
                Me("SummaryTransverse") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryVS() As Boolean
            Get
                Return CType(Me("SummaryVS"),Boolean)
            End Get
            Set
                Me("SummaryVS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryAcousticRange() As Boolean
            Get
                Return CType(Me("SummaryAcousticRange"),Boolean)
            End Get
            Set
                Me("SummaryAcousticRange") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryComments() As Boolean
            Get
                Return CType(Me("SummaryComments"),Boolean)
            End Get
            Set
                Me("SummaryComments") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummarySeismicHz() As Boolean
            Get
                Return CType(Me("SummarySeismicHz"),Boolean)
            End Get
            Set
                Me("SummarySeismicHz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummaryAcousticHz() As Boolean
            Get
                Return CType(Me("SummaryAcousticHz"),Boolean)
            End Get
            Set
                Me("SummaryAcousticHz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummaryRadialHz() As Boolean
            Get
                Return CType(Me("SummaryRadialHz"),Boolean)
            End Get
            Set
                Me("SummaryRadialHz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummaryVerticalHz() As Boolean
            Get
                Return CType(Me("SummaryVerticalHz"),Boolean)
            End Get
            Set
                Me("SummaryVerticalHz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SummaryTransverseHz() As Boolean
            Get
                Return CType(Me("SummaryTransverseHz"),Boolean)
            End Get
            Set
                Me("SummaryTransverseHz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryBattery() As Boolean
            Get
                Return CType(Me("SummaryBattery"),Boolean)
            End Get
            Set
                Me("SummaryBattery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryImage() As Boolean
            Get
                Return CType(Me("SummaryImage"),Boolean)
            End Get
            Set
                Me("SummaryImage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryWeighting() As Boolean
            Get
                Return CType(Me("SummaryWeighting"),Boolean)
            End Get
            Set
                Me("SummaryWeighting") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummarySampleRate() As Boolean
            Get
                Return CType(Me("SummarySampleRate"),Boolean)
            End Get
            Set
                Me("SummarySampleRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryDuration() As Boolean
            Get
                Return CType(Me("SummaryDuration"),Boolean)
            End Get
            Set
                Me("SummaryDuration") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryAcousticTrigger() As Boolean
            Get
                Return CType(Me("SummaryAcousticTrigger"),Boolean)
            End Get
            Set
                Me("SummaryAcousticTrigger") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummarySeismicTrigger() As Boolean
            Get
                Return CType(Me("SummarySeismicTrigger"),Boolean)
            End Get
            Set
                Me("SummarySeismicTrigger") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryInterval() As Boolean
            Get
                Return CType(Me("SummaryInterval"),Boolean)
            End Get
            Set
                Me("SummaryInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryEndDate() As Boolean
            Get
                Return CType(Me("SummaryEndDate"),Boolean)
            End Get
            Set
                Me("SummaryEndDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryEndBattery() As Boolean
            Get
                Return CType(Me("SummaryEndBattery"),Boolean)
            End Get
            Set
                Me("SummaryEndBattery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property SummaryMarginLeft() As Integer
            Get
                Return CType(Me("SummaryMarginLeft"),Integer)
            End Get
            Set
                Me("SummaryMarginLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property SummaryMarginRight() As Integer
            Get
                Return CType(Me("SummaryMarginRight"),Integer)
            End Get
            Set
                Me("SummaryMarginRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property SummaryMarginTop() As Integer
            Get
                Return CType(Me("SummaryMarginTop"),Integer)
            End Get
            Set
                Me("SummaryMarginTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property SummaryMarginBottom() As Integer
            Get
                Return CType(Me("SummaryMarginBottom"),Integer)
            End Get
            Set
                Me("SummaryMarginBottom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryLandscape() As Boolean
            Get
                Return CType(Me("SummaryLandscape"),Boolean)
            End Get
            Set
                Me("SummaryLandscape") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Comma")>  _
        Public Property SummarySaveAsDelimiter() As String
            Get
                Return CType(Me("SummarySaveAsDelimiter"),String)
            End Get
            Set
                Me("SummarySaveAsDelimiter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PPV")>  _
        Public Property GraphPeaksData() As String
            Get
                Return CType(Me("GraphPeaksData"),String)
            End Get
            Set
                Me("GraphPeaksData") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property GraphPeaksMarginLeft() As Integer
            Get
                Return CType(Me("GraphPeaksMarginLeft"),Integer)
            End Get
            Set
                Me("GraphPeaksMarginLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property GraphPeaksMarginRight() As Integer
            Get
                Return CType(Me("GraphPeaksMarginRight"),Integer)
            End Get
            Set
                Me("GraphPeaksMarginRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property GraphPeaksMarginTop() As Integer
            Get
                Return CType(Me("GraphPeaksMarginTop"),Integer)
            End Get
            Set
                Me("GraphPeaksMarginTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property GraphPeaksMarginBottom() As Integer
            Get
                Return CType(Me("GraphPeaksMarginBottom"),Integer)
            End Get
            Set
                Me("GraphPeaksMarginBottom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GraphPeaksLandscape() As Boolean
            Get
                Return CType(Me("GraphPeaksLandscape"),Boolean)
            End Get
            Set
                Me("GraphPeaksLandscape") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property CombineCurvesMarginLeft() As Integer
            Get
                Return CType(Me("CombineCurvesMarginLeft"),Integer)
            End Get
            Set
                Me("CombineCurvesMarginLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property CombineCurvesMarginRight() As Integer
            Get
                Return CType(Me("CombineCurvesMarginRight"),Integer)
            End Get
            Set
                Me("CombineCurvesMarginRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property CombineCurvesMarginTop() As Integer
            Get
                Return CType(Me("CombineCurvesMarginTop"),Integer)
            End Get
            Set
                Me("CombineCurvesMarginTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property CombineCurvesMarginBottom() As Integer
            Get
                Return CType(Me("CombineCurvesMarginBottom"),Integer)
            End Get
            Set
                Me("CombineCurvesMarginBottom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CombineCurvesLandscape() As Boolean
            Get
                Return CType(Me("CombineCurvesLandscape"),Boolean)
            End Get
            Set
                Me("CombineCurvesLandscape") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property AnalysisAFFTStart() As Integer
            Get
                Return CType(Me("AnalysisAFFTStart"),Integer)
            End Get
            Set
                Me("AnalysisAFFTStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property AnalysisAFFTEnd() As Integer
            Get
                Return CType(Me("AnalysisAFFTEnd"),Integer)
            End Get
            Set
                Me("AnalysisAFFTEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AnalysisFFTPowerSpectrum() As Boolean
            Get
                Return CType(Me("AnalysisFFTPowerSpectrum"),Boolean)
            End Get
            Set
                Me("AnalysisFFTPowerSpectrum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property AnalysisFFTFixedAScale() As Single
            Get
                Return CType(Me("AnalysisFFTFixedAScale"),Single)
            End Get
            Set
                Me("AnalysisFFTFixedAScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property AnalysisFFTFixedSScale() As Single
            Get
                Return CType(Me("AnalysisFFTFixedSScale"),Single)
            End Get
            Set
                Me("AnalysisFFTFixedSScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property DisplacementFilter() As Integer
            Get
                Return CType(Me("DisplacementFilter"),Integer)
            End Get
            Set
                Me("DisplacementFilter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property AnalysisCurvesStart() As Integer
            Get
                Return CType(Me("AnalysisCurvesStart"),Integer)
            End Get
            Set
                Me("AnalysisCurvesStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property AnalysisCurvesEnd() As Integer
            Get
                Return CType(Me("AnalysisCurvesEnd"),Integer)
            End Get
            Set
                Me("AnalysisCurvesEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property AnalysisSFFTStart() As Integer
            Get
                Return CType(Me("AnalysisSFFTStart"),Integer)
            End Get
            Set
                Me("AnalysisSFFTStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property AnalysisSFFTEnd() As Integer
            Get
                Return CType(Me("AnalysisSFFTEnd"),Integer)
            End Get
            Set
                Me("AnalysisSFFTEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property AnalysisPVRSStart() As Integer
            Get
                Return CType(Me("AnalysisPVRSStart"),Integer)
            End Get
            Set
                Me("AnalysisPVRSStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property AnalysisPVRSEnd() As Integer
            Get
                Return CType(Me("AnalysisPVRSEnd"),Integer)
            End Get
            Set
                Me("AnalysisPVRSEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property AnalysisPVRSDamping() As Integer
            Get
                Return CType(Me("AnalysisPVRSDamping"),Integer)
            End Get
            Set
                Me("AnalysisPVRSDamping") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property AnalysisPVRSFrequency() As Integer
            Get
                Return CType(Me("AnalysisPVRSFrequency"),Integer)
            End Get
            Set
                Me("AnalysisPVRSFrequency") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property AnalysisDistributions() As Integer
            Get
                Return CType(Me("AnalysisDistributions"),Integer)
            End Get
            Set
                Me("AnalysisDistributions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CompareColorAcoustic() As Global.System.Drawing.Color
            Get
                Return CType(Me("CompareColorAcoustic"),Global.System.Drawing.Color)
            End Get
            Set
                Me("CompareColorAcoustic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CompareColorRadial() As Global.System.Drawing.Color
            Get
                Return CType(Me("CompareColorRadial"),Global.System.Drawing.Color)
            End Get
            Set
                Me("CompareColorRadial") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CompareColorVertical() As Global.System.Drawing.Color
            Get
                Return CType(Me("CompareColorVertical"),Global.System.Drawing.Color)
            End Get
            Set
                Me("CompareColorVertical") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CompareColorTransverse() As Global.System.Drawing.Color
            Get
                Return CType(Me("CompareColorTransverse"),Global.System.Drawing.Color)
            End Get
            Set
                Me("CompareColorTransverse") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CompareColorVS() As Global.System.Drawing.Color
            Get
                Return CType(Me("CompareColorVS"),Global.System.Drawing.Color)
            End Get
            Set
                Me("CompareColorVS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CompareSeismicScale() As Single
            Get
                Return CType(Me("CompareSeismicScale"),Single)
            End Get
            Set
                Me("CompareSeismicScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CompareAcousticScale() As Single
            Get
                Return CType(Me("CompareAcousticScale"),Single)
            End Get
            Set
                Me("CompareAcousticScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CompareOffset() As Integer
            Get
                Return CType(Me("CompareOffset"),Integer)
            End Get
            Set
                Me("CompareOffset") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None")>  _
        Public Property CompareAlign() As String
            Get
                Return CType(Me("CompareAlign"),String)
            End Get
            Set
                Me("CompareAlign") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CurvesOnOneChart() As Boolean
            Get
                Return CType(Me("CurvesOnOneChart"),Boolean)
            End Get
            Set
                Me("CurvesOnOneChart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property ListHstMarginLeft() As Integer
            Get
                Return CType(Me("ListHstMarginLeft"),Integer)
            End Get
            Set
                Me("ListHstMarginLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property ListHstMarginRight() As Integer
            Get
                Return CType(Me("ListHstMarginRight"),Integer)
            End Get
            Set
                Me("ListHstMarginRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property ListHstMarginTop() As Integer
            Get
                Return CType(Me("ListHstMarginTop"),Integer)
            End Get
            Set
                Me("ListHstMarginTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property ListHstMarginBottom() As Integer
            Get
                Return CType(Me("ListHstMarginBottom"),Integer)
            End Get
            Set
                Me("ListHstMarginBottom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ListHstLandscape() As Boolean
            Get
                Return CType(Me("ListHstLandscape"),Boolean)
            End Get
            Set
                Me("ListHstLandscape") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property ListCurvesMarginLeft() As Integer
            Get
                Return CType(Me("ListCurvesMarginLeft"),Integer)
            End Get
            Set
                Me("ListCurvesMarginLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property ListCurvesMarginRight() As Integer
            Get
                Return CType(Me("ListCurvesMarginRight"),Integer)
            End Get
            Set
                Me("ListCurvesMarginRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property ListCurvesMarginTop() As Integer
            Get
                Return CType(Me("ListCurvesMarginTop"),Integer)
            End Get
            Set
                Me("ListCurvesMarginTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property ListCurvesMarginBottom() As Integer
            Get
                Return CType(Me("ListCurvesMarginBottom"),Integer)
            End Get
            Set
                Me("ListCurvesMarginBottom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ListCurvesLandscape() As Boolean
            Get
                Return CType(Me("ListCurvesLandscape"),Boolean)
            End Get
            Set
                Me("ListCurvesLandscape") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property DistributionMarginLeft() As Integer
            Get
                Return CType(Me("DistributionMarginLeft"),Integer)
            End Get
            Set
                Me("DistributionMarginLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property DistributionMarginRight() As Integer
            Get
                Return CType(Me("DistributionMarginRight"),Integer)
            End Get
            Set
                Me("DistributionMarginRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property DistributionMarginTop() As Integer
            Get
                Return CType(Me("DistributionMarginTop"),Integer)
            End Get
            Set
                Me("DistributionMarginTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property DistributionMarginBottom() As Integer
            Get
                Return CType(Me("DistributionMarginBottom"),Integer)
            End Get
            Set
                Me("DistributionMarginBottom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DistributionLandscape() As Boolean
            Get
                Return CType(Me("DistributionLandscape"),Boolean)
            End Get
            Set
                Me("DistributionLandscape") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CompareSeismicFFTScale() As Single
            Get
                Return CType(Me("CompareSeismicFFTScale"),Single)
            End Get
            Set
                Me("CompareSeismicFFTScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CompareAcousticFFTScale() As Single
            Get
                Return CType(Me("CompareAcousticFFTScale"),Single)
            End Get
            Set
                Me("CompareAcousticFFTScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public Property MaxFindRecords() As Integer
            Get
                Return CType(Me("MaxFindRecords"),Integer)
            End Get
            Set
                Me("MaxFindRecords") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SearchFolder() As String
            Get
                Return CType(Me("SearchFolder"),String)
            End Get
            Set
                Me("SearchFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SearchWaveform() As Boolean
            Get
                Return CType(Me("SearchWaveform"),Boolean)
            End Get
            Set
                Me("SearchWaveform") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SearchHistogram() As Boolean
            Get
                Return CType(Me("SearchHistogram"),Boolean)
            End Get
            Set
                Me("SearchHistogram") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SearchBargraph() As Boolean
            Get
                Return CType(Me("SearchBargraph"),Boolean)
            End Get
            Set
                Me("SearchBargraph") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SearchSubdirectories() As Boolean
            Get
                Return CType(Me("SearchSubdirectories"),Boolean)
            End Get
            Set
                Me("SearchSubdirectories") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property RegressionMarginLeft() As Integer
            Get
                Return CType(Me("RegressionMarginLeft"),Integer)
            End Get
            Set
                Me("RegressionMarginLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property RegressionMarginRight() As Integer
            Get
                Return CType(Me("RegressionMarginRight"),Integer)
            End Get
            Set
                Me("RegressionMarginRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property RegressionMarginTop() As Integer
            Get
                Return CType(Me("RegressionMarginTop"),Integer)
            End Get
            Set
                Me("RegressionMarginTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property RegressionMarginBottom() As Integer
            Get
                Return CType(Me("RegressionMarginBottom"),Integer)
            End Get
            Set
                Me("RegressionMarginBottom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RegressionLandscape() As Boolean
            Get
                Return CType(Me("RegressionLandscape"),Boolean)
            End Get
            Set
                Me("RegressionLandscape") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Comma")>  _
        Public Property RegressionSaveAsDelimiter() As String
            Get
                Return CType(Me("RegressionSaveAsDelimiter"),String)
            End Get
            Set
                Me("RegressionSaveAsDelimiter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property RegressionGraphMarginLeft() As Integer
            Get
                Return CType(Me("RegressionGraphMarginLeft"),Integer)
            End Get
            Set
                Me("RegressionGraphMarginLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property RegressionGraphMarginRight() As Integer
            Get
                Return CType(Me("RegressionGraphMarginRight"),Integer)
            End Get
            Set
                Me("RegressionGraphMarginRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property RegressionGraphMarginTop() As Integer
            Get
                Return CType(Me("RegressionGraphMarginTop"),Integer)
            End Get
            Set
                Me("RegressionGraphMarginTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property RegressionGraphMarginBottom() As Integer
            Get
                Return CType(Me("RegressionGraphMarginBottom"),Integer)
            End Get
            Set
                Me("RegressionGraphMarginBottom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RegressionGraphLandscape() As Boolean
            Get
                Return CType(Me("RegressionGraphLandscape"),Boolean)
            End Get
            Set
                Me("RegressionGraphLandscape") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegressionAxisLog() As Boolean
            Get
                Return CType(Me("RegressionAxisLog"),Boolean)
            End Get
            Set
                Me("RegressionAxisLog") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegressionXAxisAutoScale() As Boolean
            Get
                Return CType(Me("RegressionXAxisAutoScale"),Boolean)
            End Get
            Set
                Me("RegressionXAxisAutoScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegressionYAxisAutoScale() As Boolean
            Get
                Return CType(Me("RegressionYAxisAutoScale"),Boolean)
            End Get
            Set
                Me("RegressionYAxisAutoScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property RegressionXAxisMinimum() As Integer
            Get
                Return CType(Me("RegressionXAxisMinimum"),Integer)
            End Get
            Set
                Me("RegressionXAxisMinimum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public Property RegressionXAxisMaximum() As Integer
            Get
                Return CType(Me("RegressionXAxisMaximum"),Integer)
            End Get
            Set
                Me("RegressionXAxisMaximum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property RegressionYAxisMinimum() As Single
            Get
                Return CType(Me("RegressionYAxisMinimum"),Single)
            End Get
            Set
                Me("RegressionYAxisMinimum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property RegressionYAxisMaximum() As Single
            Get
                Return CType(Me("RegressionYAxisMaximum"),Single)
            End Get
            Set
                Me("RegressionYAxisMaximum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegressionXAxisShowMajorTick() As Boolean
            Get
                Return CType(Me("RegressionXAxisShowMajorTick"),Boolean)
            End Get
            Set
                Me("RegressionXAxisShowMajorTick") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegressionYAxisShowMajorTick() As Boolean
            Get
                Return CType(Me("RegressionYAxisShowMajorTick"),Boolean)
            End Get
            Set
                Me("RegressionYAxisShowMajorTick") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegressionXAxisShowMinorTick() As Boolean
            Get
                Return CType(Me("RegressionXAxisShowMinorTick"),Boolean)
            End Get
            Set
                Me("RegressionXAxisShowMinorTick") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegressionYAxisShowMinorTick() As Boolean
            Get
                Return CType(Me("RegressionYAxisShowMinorTick"),Boolean)
            End Get
            Set
                Me("RegressionYAxisShowMinorTick") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegressionXAxisShowMajorGrid() As Boolean
            Get
                Return CType(Me("RegressionXAxisShowMajorGrid"),Boolean)
            End Get
            Set
                Me("RegressionXAxisShowMajorGrid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RegressionXAxisShowMinorGrid() As Boolean
            Get
                Return CType(Me("RegressionXAxisShowMinorGrid"),Boolean)
            End Get
            Set
                Me("RegressionXAxisShowMinorGrid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegressionYAxisShowMajorGrid() As Boolean
            Get
                Return CType(Me("RegressionYAxisShowMajorGrid"),Boolean)
            End Get
            Set
                Me("RegressionYAxisShowMajorGrid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RegressionYAxisShowMinorGrid() As Boolean
            Get
                Return CType(Me("RegressionYAxisShowMinorGrid"),Boolean)
            End Get
            Set
                Me("RegressionYAxisShowMinorGrid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property RegressionXAxisLogMinimum() As Integer
            Get
                Return CType(Me("RegressionXAxisLogMinimum"),Integer)
            End Get
            Set
                Me("RegressionXAxisLogMinimum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property RegressionXAxisLogMaximum() As Integer
            Get
                Return CType(Me("RegressionXAxisLogMaximum"),Integer)
            End Get
            Set
                Me("RegressionXAxisLogMaximum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-3")>  _
        Public Property RegressionYAxisLogMinimum() As Integer
            Get
                Return CType(Me("RegressionYAxisLogMinimum"),Integer)
            End Get
            Set
                Me("RegressionYAxisLogMinimum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property RegressionYAxisLogMaximum() As Integer
            Get
                Return CType(Me("RegressionYAxisLogMaximum"),Integer)
            End Get
            Set
                Me("RegressionYAxisLogMaximum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PreferencesDatabase() As String
            Get
                Return CType(Me("PreferencesDatabase"),String)
            End Get
            Set
                Me("PreferencesDatabase") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DTR() As Boolean
            Get
                Return CType(Me("DTR"),Boolean)
            End Get
            Set
                Me("DTR") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property Retries() As Integer
            Get
                Return CType(Me("Retries"),Integer)
            End Get
            Set
                Me("Retries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DownloadFolder() As String
            Get
                Return CType(Me("DownloadFolder"),String)
            End Get
            Set
                Me("DownloadFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LastUsedRemote() As String
            Get
                Return CType(Me("LastUsedRemote"),String)
            End Get
            Set
                Me("LastUsedRemote") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CommandTerminal() As Boolean
            Get
                Return CType(Me("CommandTerminal"),Boolean)
            End Get
            Set
                Me("CommandTerminal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property LogMarginLeft() As Integer
            Get
                Return CType(Me("LogMarginLeft"),Integer)
            End Get
            Set
                Me("LogMarginLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property LogMarginRight() As Integer
            Get
                Return CType(Me("LogMarginRight"),Integer)
            End Get
            Set
                Me("LogMarginRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property LogMarginTop() As Integer
            Get
                Return CType(Me("LogMarginTop"),Integer)
            End Get
            Set
                Me("LogMarginTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property LogMarginBottom() As Integer
            Get
                Return CType(Me("LogMarginBottom"),Integer)
            End Get
            Set
                Me("LogMarginBottom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property LogLandscape() As Boolean
            Get
                Return CType(Me("LogLandscape"),Boolean)
            End Get
            Set
                Me("LogLandscape") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SelectedARM() As String
            Get
                Return CType(Me("SelectedARM"),String)
            End Get
            Set
                Me("SelectedARM") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SelectedMSP() As String
            Get
                Return CType(Me("SelectedMSP"),String)
            End Get
            Set
                Me("SelectedMSP") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LabPassword() As String
            Get
                Return CType(Me("LabPassword"),String)
            End Get
            Set
                Me("LabPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LicensePassword() As String
            Get
                Return CType(Me("LicensePassword"),String)
            End Get
            Set
                Me("LicensePassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LabName() As String
            Get
                Return CType(Me("LabName"),String)
            End Get
            Set
                Me("LabName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ImageFolder() As String
            Get
                Return CType(Me("ImageFolder"),String)
            End Get
            Set
                Me("ImageFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LastHeading() As String
            Get
                Return CType(Me("LastHeading"),String)
            End Get
            Set
                Me("LastHeading") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Text")>  _
        Public Property SummarySaveAsType() As String
            Get
                Return CType(Me("SummarySaveAsType"),String)
            End Get
            Set
                Me("SummarySaveAsType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WFShowAcoustic2() As Boolean
            Get
                Return CType(Me("WFShowAcoustic2"),Boolean)
            End Get
            Set
                Me("WFShowAcoustic2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WFShowRadial2() As Boolean
            Get
                Return CType(Me("WFShowRadial2"),Boolean)
            End Get
            Set
                Me("WFShowRadial2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WFShowVertical2() As Boolean
            Get
                Return CType(Me("WFShowVertical2"),Boolean)
            End Get
            Set
                Me("WFShowVertical2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WFShowTransverse2() As Boolean
            Get
                Return CType(Me("WFShowTransverse2"),Boolean)
            End Get
            Set
                Me("WFShowTransverse2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WFShowVS2() As Boolean
            Get
                Return CType(Me("WFShowVS2"),Boolean)
            End Get
            Set
                Me("WFShowVS2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HIShowAcoustic2() As Boolean
            Get
                Return CType(Me("HIShowAcoustic2"),Boolean)
            End Get
            Set
                Me("HIShowAcoustic2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HIShowRadial2() As Boolean
            Get
                Return CType(Me("HIShowRadial2"),Boolean)
            End Get
            Set
                Me("HIShowRadial2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HIShowVertical2() As Boolean
            Get
                Return CType(Me("HIShowVertical2"),Boolean)
            End Get
            Set
                Me("HIShowVertical2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HIShowTransverse2() As Boolean
            Get
                Return CType(Me("HIShowTransverse2"),Boolean)
            End Get
            Set
                Me("HIShowTransverse2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HIShowVS2() As Boolean
            Get
                Return CType(Me("HIShowVS2"),Boolean)
            End Get
            Set
                Me("HIShowVS2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property WFColorAcoustic2() As Global.System.Drawing.Color
            Get
                Return CType(Me("WFColorAcoustic2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("WFColorAcoustic2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property WFColorRadial2() As Global.System.Drawing.Color
            Get
                Return CType(Me("WFColorRadial2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("WFColorRadial2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property WFColorVertical2() As Global.System.Drawing.Color
            Get
                Return CType(Me("WFColorVertical2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("WFColorVertical2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property WFColorTransverse2() As Global.System.Drawing.Color
            Get
                Return CType(Me("WFColorTransverse2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("WFColorTransverse2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property WFColorVS2() As Global.System.Drawing.Color
            Get
                Return CType(Me("WFColorVS2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("WFColorVS2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property HIColorAcoustic2() As Global.System.Drawing.Color
            Get
                Return CType(Me("HIColorAcoustic2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("HIColorAcoustic2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property HIColorRadial2() As Global.System.Drawing.Color
            Get
                Return CType(Me("HIColorRadial2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("HIColorRadial2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property HIColorVertical2() As Global.System.Drawing.Color
            Get
                Return CType(Me("HIColorVertical2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("HIColorVertical2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property HIColorTransverse2() As Global.System.Drawing.Color
            Get
                Return CType(Me("HIColorTransverse2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("HIColorTransverse2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property HIColorVS2() As Global.System.Drawing.Color
            Get
                Return CType(Me("HIColorVS2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("HIColorVS2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Acoustic #2")>  _
        Public Property Channel5() As String
            Get
                Return CType(Me("Channel5"),String)
            End Get
            Set
                Me("Channel5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Radial #2")>  _
        Public Property Channel6() As String
            Get
                Return CType(Me("Channel6"),String)
            End Get
            Set
                Me("Channel6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Vertical #2")>  _
        Public Property Channel7() As String
            Get
                Return CType(Me("Channel7"),String)
            End Get
            Set
                Me("Channel7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Transverse #2")>  _
        Public Property Channel8() As String
            Get
                Return CType(Me("Channel8"),String)
            End Get
            Set
                Me("Channel8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1-3 VS")>  _
        Public Property Channel9() As String
            Get
                Return CType(Me("Channel9"),String)
            End Get
            Set
                Me("Channel9") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5-7 VS")>  _
        Public Property Channel10() As String
            Get
                Return CType(Me("Channel10"),String)
            End Get
            Set
                Me("Channel10") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryAcoustic2() As Boolean
            Get
                Return CType(Me("SummaryAcoustic2"),Boolean)
            End Get
            Set
                Me("SummaryAcoustic2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryAcousticHz2() As Boolean
            Get
                Return CType(Me("SummaryAcousticHz2"),Boolean)
            End Get
            Set
                Me("SummaryAcousticHz2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryRadial2() As Boolean
            Get
                Return CType(Me("SummaryRadial2"),Boolean)
            End Get
            Set
                Me("SummaryRadial2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryRadialHz2() As Boolean
            Get
                Return CType(Me("SummaryRadialHz2"),Boolean)
            End Get
            Set
                Me("SummaryRadialHz2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummarySeismic2() As Boolean
            Get
                Return CType(Me("SummarySeismic2"),Boolean)
            End Get
            Set
                Me("SummarySeismic2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummarySeismicHz2() As Boolean
            Get
                Return CType(Me("SummarySeismicHz2"),Boolean)
            End Get
            Set
                Me("SummarySeismicHz2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryVertical2() As Boolean
            Get
                Return CType(Me("SummaryVertical2"),Boolean)
            End Get
            Set
                Me("SummaryVertical2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryVerticalHz2() As Boolean
            Get
                Return CType(Me("SummaryVerticalHz2"),Boolean)
            End Get
            Set
                Me("SummaryVerticalHz2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryTransverse2() As Boolean
            Get
                Return CType(Me("SummaryTransverse2"),Boolean)
            End Get
            Set
                Me("SummaryTransverse2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryTransverseHz2() As Boolean
            Get
                Return CType(Me("SummaryTransverseHz2"),Boolean)
            End Get
            Set
                Me("SummaryTransverseHz2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryVS2() As Boolean
            Get
                Return CType(Me("SummaryVS2"),Boolean)
            End Get
            Set
                Me("SummaryVS2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property HstShowPeaks() As Integer
            Get
                Return CType(Me("HstShowPeaks"),Integer)
            End Get
            Set
                Me("HstShowPeaks") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property HstMinPeakSeis() As Single
            Get
                Return CType(Me("HstMinPeakSeis"),Single)
            End Get
            Set
                Me("HstMinPeakSeis") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property HstMinPeakAir() As Single
            Get
                Return CType(Me("HstMinPeakAir"),Single)
            End Get
            Set
                Me("HstMinPeakAir") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property HLPivot() As Integer
            Get
                Return CType(Me("HLPivot"),Integer)
            End Get
            Set
                Me("HLPivot") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UseHLPivot() As Boolean
            Get
                Return CType(Me("UseHLPivot"),Boolean)
            End Get
            Set
                Me("UseHLPivot") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("19200")>  _
        Public Property BaudRate() As Integer
            Get
                Return CType(Me("BaudRate"),Integer)
            End Get
            Set
                Me("BaudRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property Latency() As Byte
            Get
                Return CType(Me("Latency"),Byte)
            End Get
            Set
                Me("Latency") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowProUSBMessage() As Boolean
            Get
                Return CType(Me("ShowProUSBMessage"),Boolean)
            End Get
            Set
                Me("ShowProUSBMessage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("in")>  _
        Public Property LogoUnits() As String
            Get
                Return CType(Me("LogoUnits"),String)
            End Get
            Set
                Me("LogoUnits") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SaveAsAcoustic1() As Boolean
            Get
                Return CType(Me("SaveAsAcoustic1"),Boolean)
            End Get
            Set
                Me("SaveAsAcoustic1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SaveAsRadial1() As Boolean
            Get
                Return CType(Me("SaveAsRadial1"),Boolean)
            End Get
            Set
                Me("SaveAsRadial1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SaveAsVertical1() As Boolean
            Get
                Return CType(Me("SaveAsVertical1"),Boolean)
            End Get
            Set
                Me("SaveAsVertical1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SaveAsTransverse1() As Boolean
            Get
                Return CType(Me("SaveAsTransverse1"),Boolean)
            End Get
            Set
                Me("SaveAsTransverse1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SaveAsVS1() As Boolean
            Get
                Return CType(Me("SaveAsVS1"),Boolean)
            End Get
            Set
                Me("SaveAsVS1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SaveASAcoustic2() As Boolean
            Get
                Return CType(Me("SaveASAcoustic2"),Boolean)
            End Get
            Set
                Me("SaveASAcoustic2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SaveAsRadial2() As Boolean
            Get
                Return CType(Me("SaveAsRadial2"),Boolean)
            End Get
            Set
                Me("SaveAsRadial2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SaveAsVertical2() As Boolean
            Get
                Return CType(Me("SaveAsVertical2"),Boolean)
            End Get
            Set
                Me("SaveAsVertical2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SaveAsTransverse2() As Boolean
            Get
                Return CType(Me("SaveAsTransverse2"),Boolean)
            End Get
            Set
                Me("SaveAsTransverse2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SaveAsVS2() As Boolean
            Get
                Return CType(Me("SaveAsVS2"),Boolean)
            End Get
            Set
                Me("SaveAsVS2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AutoSeismicScale() As Boolean
            Get
                Return CType(Me("AutoSeismicScale"),Boolean)
            End Get
            Set
                Me("AutoSeismicScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MinSeismicScale() As Single
            Get
                Return CType(Me("MinSeismicScale"),Single)
            End Get
            Set
                Me("MinSeismicScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AutoAcousticScale() As Boolean
            Get
                Return CType(Me("AutoAcousticScale"),Boolean)
            End Get
            Set
                Me("AutoAcousticScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MinAcousticScale() As Single
            Get
                Return CType(Me("MinAcousticScale"),Single)
            End Get
            Set
                Me("MinAcousticScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowGridLines() As Boolean
            Get
                Return CType(Me("ShowGridLines"),Boolean)
            End Get
            Set
                Me("ShowGridLines") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowGridLabels() As Boolean
            Get
                Return CType(Me("ShowGridLabels"),Boolean)
            End Get
            Set
                Me("ShowGridLabels") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowTimeMarks() As Boolean
            Get
                Return CType(Me("ShowTimeMarks"),Boolean)
            End Get
            Set
                Me("ShowTimeMarks") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property NumTimeMarks() As Integer
            Get
                Return CType(Me("NumTimeMarks"),Integer)
            End Get
            Set
                Me("NumTimeMarks") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowHstTimeMarks() As Boolean
            Get
                Return CType(Me("ShowHstTimeMarks"),Boolean)
            End Get
            Set
                Me("ShowHstTimeMarks") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AutoHstTimeMarks() As Boolean
            Get
                Return CType(Me("AutoHstTimeMarks"),Boolean)
            End Get
            Set
                Me("AutoHstTimeMarks") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1 Hour")>  _
        Public Property ManualHstTimeMarks() As String
            Get
                Return CType(Me("ManualHstTimeMarks"),String)
            End Get
            Set
                Me("ManualHstTimeMarks") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property ManualSeismicScale() As Single
            Get
                Return CType(Me("ManualSeismicScale"),Single)
            End Get
            Set
                Me("ManualSeismicScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property ManualAcousticScale() As Single
            Get
                Return CType(Me("ManualAcousticScale"),Single)
            End Get
            Set
                Me("ManualAcousticScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryDisplacement() As Boolean
            Get
                Return CType(Me("SummaryDisplacement"),Boolean)
            End Get
            Set
                Me("SummaryDisplacement") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryAcceleration() As Boolean
            Get
                Return CType(Me("SummaryAcceleration"),Boolean)
            End Get
            Set
                Me("SummaryAcceleration") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("G3")>  _
        Public Property SeismicPrecision() As String
            Get
                Return CType(Me("SeismicPrecision"),String)
            End Get
            Set
                Me("SeismicPrecision") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("G3")>  _
        Public Property AcousticPrecision() As String
            Get
                Return CType(Me("AcousticPrecision"),String)
            End Get
            Set
                Me("AcousticPrecision") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("G7")>  _
        Public Property TimePrecision() As String
            Get
                Return CType(Me("TimePrecision"),String)
            End Get
            Set
                Me("TimePrecision") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Channel1FStart() As Integer
            Get
                Return CType(Me("Channel1FStart"),Integer)
            End Get
            Set
                Me("Channel1FStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Channel1FEnd() As Integer
            Get
                Return CType(Me("Channel1FEnd"),Integer)
            End Get
            Set
                Me("Channel1FEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Channel2FStart() As Integer
            Get
                Return CType(Me("Channel2FStart"),Integer)
            End Get
            Set
                Me("Channel2FStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Channel2FEnd() As Integer
            Get
                Return CType(Me("Channel2FEnd"),Integer)
            End Get
            Set
                Me("Channel2FEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Channel3FStart() As Integer
            Get
                Return CType(Me("Channel3FStart"),Integer)
            End Get
            Set
                Me("Channel3FStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Channel3FEnd() As Integer
            Get
                Return CType(Me("Channel3FEnd"),Integer)
            End Get
            Set
                Me("Channel3FEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Channel4FStart() As Integer
            Get
                Return CType(Me("Channel4FStart"),Integer)
            End Get
            Set
                Me("Channel4FStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Channel4FEnd() As Integer
            Get
                Return CType(Me("Channel4FEnd"),Integer)
            End Get
            Set
                Me("Channel4FEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Channel5FStart() As Integer
            Get
                Return CType(Me("Channel5FStart"),Integer)
            End Get
            Set
                Me("Channel5FStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Channel5FEnd() As Integer
            Get
                Return CType(Me("Channel5FEnd"),Integer)
            End Get
            Set
                Me("Channel5FEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Channel6FStart() As Integer
            Get
                Return CType(Me("Channel6FStart"),Integer)
            End Get
            Set
                Me("Channel6FStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Channel6FEnd() As Integer
            Get
                Return CType(Me("Channel6FEnd"),Integer)
            End Get
            Set
                Me("Channel6FEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Channel7FStart() As Integer
            Get
                Return CType(Me("Channel7FStart"),Integer)
            End Get
            Set
                Me("Channel7FStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Channel7FEnd() As Integer
            Get
                Return CType(Me("Channel7FEnd"),Integer)
            End Get
            Set
                Me("Channel7FEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Channel8FStart() As Integer
            Get
                Return CType(Me("Channel8FStart"),Integer)
            End Get
            Set
                Me("Channel8FStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Channel8FEnd() As Integer
            Get
                Return CType(Me("Channel8FEnd"),Integer)
            End Get
            Set
                Me("Channel8FEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AdvancedPowerSpectrum() As Boolean
            Get
                Return CType(Me("AdvancedPowerSpectrum"),Boolean)
            End Get
            Set
                Me("AdvancedPowerSpectrum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowChannel1() As Boolean
            Get
                Return CType(Me("ShowChannel1"),Boolean)
            End Get
            Set
                Me("ShowChannel1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowChannel2() As Boolean
            Get
                Return CType(Me("ShowChannel2"),Boolean)
            End Get
            Set
                Me("ShowChannel2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowChannel3() As Boolean
            Get
                Return CType(Me("ShowChannel3"),Boolean)
            End Get
            Set
                Me("ShowChannel3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowChannel4() As Boolean
            Get
                Return CType(Me("ShowChannel4"),Boolean)
            End Get
            Set
                Me("ShowChannel4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowChannel5() As Boolean
            Get
                Return CType(Me("ShowChannel5"),Boolean)
            End Get
            Set
                Me("ShowChannel5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowChannel6() As Boolean
            Get
                Return CType(Me("ShowChannel6"),Boolean)
            End Get
            Set
                Me("ShowChannel6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowChannel7() As Boolean
            Get
                Return CType(Me("ShowChannel7"),Boolean)
            End Get
            Set
                Me("ShowChannel7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowChannel8() As Boolean
            Get
                Return CType(Me("ShowChannel8"),Boolean)
            End Get
            Set
                Me("ShowChannel8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
        Public Property labelMargin() As Integer
            Get
                Return CType(Me("labelMargin"),Integer)
            End Get
            Set
                Me("labelMargin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Acoustic #1")>  _
        Public Property Channel1() As String
            Get
                Return CType(Me("Channel1"),String)
            End Get
            Set
                Me("Channel1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DD")>  _
        Public Property GPSFormat() As String
            Get
                Return CType(Me("GPSFormat"),String)
            End Get
            Set
                Me("GPSFormat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryGPS() As Boolean
            Get
                Return CType(Me("SummaryGPS"),Boolean)
            End Get
            Set
                Me("SummaryGPS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ShowCalTestValue() As Boolean
            Get
                Return CType(Me("ShowCalTestValue"),Boolean)
            End Get
            Set
                Me("ShowCalTestValue") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1-3 VS")>  _
        Public Property Channel9Label() As String
            Get
                Return CType(Me("Channel9Label"),String)
            End Get
            Set
                Me("Channel9Label") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property WFIncludeStandard() As Boolean
            Get
                Return CType(Me("WFIncludeStandard"),Boolean)
            End Get
            Set
                Me("WFIncludeStandard") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property WFIncludeAcceleration() As Boolean
            Get
                Return CType(Me("WFIncludeAcceleration"),Boolean)
            End Get
            Set
                Me("WFIncludeAcceleration") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property WFIncludeDisplacement() As Boolean
            Get
                Return CType(Me("WFIncludeDisplacement"),Boolean)
            End Get
            Set
                Me("WFIncludeDisplacement") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UseG() As Boolean
            Get
                Return CType(Me("UseG"),Boolean)
            End Get
            Set
                Me("UseG") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DRARONIASiteID() As String
            Get
                Return CType(Me("DRARONIASiteID"),String)
            End Get
            Set
                Me("DRARONIASiteID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DRARONIAFolder() As String
            Get
                Return CType(Me("DRARONIAFolder"),String)
            End Get
            Set
                Me("DRARONIAFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CDCServer() As String
            Get
                Return CType(Me("CDCServer"),String)
            End Get
            Set
                Me("CDCServer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CDCDatabase() As String
            Get
                Return CType(Me("CDCDatabase"),String)
            End Get
            Set
                Me("CDCDatabase") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CDCUserName() As String
            Get
                Return CType(Me("CDCUserName"),String)
            End Get
            Set
                Me("CDCUserName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CDCPassword() As String
            Get
                Return CType(Me("CDCPassword"),String)
            End Get
            Set
                Me("CDCPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryRDisplacement() As Boolean
            Get
                Return CType(Me("SummaryRDisplacement"),Boolean)
            End Get
            Set
                Me("SummaryRDisplacement") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryVDisplacement() As Boolean
            Get
                Return CType(Me("SummaryVDisplacement"),Boolean)
            End Get
            Set
                Me("SummaryVDisplacement") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryTDisplacement() As Boolean
            Get
                Return CType(Me("SummaryTDisplacement"),Boolean)
            End Get
            Set
                Me("SummaryTDisplacement") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryRDisplacementHz() As Boolean
            Get
                Return CType(Me("SummaryRDisplacementHz"),Boolean)
            End Get
            Set
                Me("SummaryRDisplacementHz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryVDisplacementHz() As Boolean
            Get
                Return CType(Me("SummaryVDisplacementHz"),Boolean)
            End Get
            Set
                Me("SummaryVDisplacementHz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryTDisplacementHz() As Boolean
            Get
                Return CType(Me("SummaryTDisplacementHz"),Boolean)
            End Get
            Set
                Me("SummaryTDisplacementHz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryRAcceleration() As Boolean
            Get
                Return CType(Me("SummaryRAcceleration"),Boolean)
            End Get
            Set
                Me("SummaryRAcceleration") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryVAcceleration() As Boolean
            Get
                Return CType(Me("SummaryVAcceleration"),Boolean)
            End Get
            Set
                Me("SummaryVAcceleration") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryTAcceleration() As Boolean
            Get
                Return CType(Me("SummaryTAcceleration"),Boolean)
            End Get
            Set
                Me("SummaryTAcceleration") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryRAccelerationHz() As Boolean
            Get
                Return CType(Me("SummaryRAccelerationHz"),Boolean)
            End Get
            Set
                Me("SummaryRAccelerationHz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryVAccelerationHz() As Boolean
            Get
                Return CType(Me("SummaryVAccelerationHz"),Boolean)
            End Get
            Set
                Me("SummaryVAccelerationHz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SummaryTAccelerationHz() As Boolean
            Get
                Return CType(Me("SummaryTAccelerationHz"),Boolean)
            End Get
            Set
                Me("SummaryTAccelerationHz") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Seismograph_Data_Analysis_V13.My.MySettings
            Get
                Return Global.Seismograph_Data_Analysis_V13.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
