Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings),MySettings)
        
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
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property MyLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("MyLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("MyLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property UsageColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("UsageColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("UsageColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Green")>  _
        Public Property GrammarColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("GrammarColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GrammarColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightGreen")>  _
        Public Property CapitalizationColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("CapitalizationColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("CapitalizationColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property StyleColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("StyleColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("StyleColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightBlue")>  _
        Public Property PunctuationColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("PunctuationColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PunctuationColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("The suggestions should be reviewed carefully. You may choose to keep some ele"& _ 
            "ments that were identified as errors. These elements may be important to your st"& _ 
            "ory or meaning. They may also be correct and mis-identified as errors. The provi"& _ 
            "ded information is only a guide and does not indicate that every suggestion shou"& _ 
            "ld be used. You must look at the meaning within the context of your document to "& _ 
            "determine if a correction is needed.")>  _
        Public Property DisclaimerText() As String
            Get
                Return CType(Me("DisclaimerText"),String)
            End Get
            Set
                Me("DisclaimerText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PaleGreen")>  _
        Public Property Jargon_Index_BackBolor() As Global.System.Drawing.Color
            Get
                Return CType(Me("Jargon_Index_BackBolor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Jargon_Index_BackBolor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Chocolate")>  _
        Public Property Descriptive_Index_BackColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("Descriptive_Index_BackColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Descriptive_Index_BackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PeachPuff")>  _
        Public Property Relative_Strength_BackColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("Relative_Strength_BackColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Relative_Strength_BackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("OrangeRed")>  _
        Public Property Fog_BackColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("Fog_BackColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Fog_BackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Teal")>  _
        Public Property Flesh_Kincaid_BackColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("Flesh_Kincaid_BackColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Flesh_Kincaid_BackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("AliceBlue")>  _
        Public Property Paragraph_Background() As Global.System.Drawing.Color
            Get
                Return CType(Me("Paragraph_Background"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Paragraph_Background") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Orange")>  _
        Public Property Body_Background() As Global.System.Drawing.Color
            Get
                Return CType(Me("Body_Background"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Body_Background") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GeneralStyleChecked() As Boolean
            Get
                Return CType(Me("GeneralStyleChecked"),Boolean)
            End Get
            Set
                Me("GeneralStyleChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property FictionIsChecked() As Boolean
            Get
                Return CType(Me("FictionIsChecked"),Boolean)
            End Get
            Set
                Me("FictionIsChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TechnicalIsChecked() As Boolean
            Get
                Return CType(Me("TechnicalIsChecked"),Boolean)
            End Get
            Set
                Me("TechnicalIsChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Courier New, 9.75pt")>  _
        Public Property BodyFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("BodyFont"),Global.System.Drawing.Font)
            End Get
            Set
                Me("BodyFont") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RecognizeURLS() As Boolean
            Get
                Return CType(Me("RecognizeURLS"),Boolean)
            End Get
            Set
                Me("RecognizeURLS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property IgnorePassiveVoice() As Boolean
            Get
                Return CType(Me("IgnorePassiveVoice"),Boolean)
            End Get
            Set
                Me("IgnorePassiveVoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property IgnoreLongSentence() As Boolean
            Get
                Return CType(Me("IgnoreLongSentence"),Boolean)
            End Get
            Set
                Me("IgnoreLongSentence") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DetectEmailAddresses() As Boolean
            Get
                Return CType(Me("DetectEmailAddresses"),Boolean)
            End Get
            Set
                Me("DetectEmailAddresses") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SettingsDescriptionAttribute("Indicates that RightWriter is running on 64Bit Windows if True")>  _
        Public ReadOnly Property WinVersionIs64Bit() As Boolean
            Get
                Return CType(Me("WinVersionIs64Bit"),Boolean)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("700, 400")>  _
        Public Property MySize() As Global.System.Drawing.Size
            Get
                Return CType(Me("MySize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("MySize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
        Public Property MyWindowState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("MyWindowState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("MyWindowState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("English:EN")>  _
        Public Property LanguageToolLanguage() As String
            Get
                Return CType(Me("LanguageToolLanguage"),String)
            End Get
            Set
                Me("LanguageToolLanguage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("English:EN")>  _
        Public Property SpellCheckLanguage() As String
            Get
                Return CType(Me("SpellCheckLanguage"),String)
            End Get
            Set
                Me("SpellCheckLanguage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property TextToAnalyzeSearchLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("TextToAnalyzeSearchLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("TextToAnalyzeSearchLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValidUntil() As Date
            Get
                Return CType(Me("ValidUntil"),Date)
            End Get
            Set
                Me("ValidUntil") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FileList() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("FileList"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("FileList") = value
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
        Friend ReadOnly Property Settings() As Global.RightWriter.My.MySettings
            Get
                Return Global.RightWriter.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
