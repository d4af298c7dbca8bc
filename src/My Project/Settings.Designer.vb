Namespace My

    ''' <summary>
    ''' The user settings that the windows read and write: chart visibility, column layout and
    ''' the limit lines. User-scoped, so My.Settings.Save() keeps them for the next start.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CheckBox1() As Boolean
            Get
                Return CType(Me("CheckBox1"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckBox1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CheckBox2() As Boolean
            Get
                Return CType(Me("CheckBox2"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckBox2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CheckBox3() As Boolean
            Get
                Return CType(Me("CheckBox3"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckBox3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CheckBox4() As Boolean
            Get
                Return CType(Me("CheckBox4"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckBox4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CheckBox5() As Boolean
            Get
                Return CType(Me("CheckBox5"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckBox5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CheckBox6() As Boolean
            Get
                Return CType(Me("CheckBox6"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckBox6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CheckBox7() As Boolean
            Get
                Return CType(Me("CheckBox7"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckBox7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CheckBox8() As Boolean
            Get
                Return CType(Me("CheckBox8"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckBox8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CheckBox9() As Boolean
            Get
                Return CType(Me("CheckBox9"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckBox9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CheckBox10() As Boolean
            Get
                Return CType(Me("CheckBox10"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckBox10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CheckBox11() As Boolean
            Get
                Return CType(Me("CheckBox11"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckBox11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CheckBox12() As Boolean
            Get
                Return CType(Me("CheckBox12"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckBox12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property FormColumn() As Integer
            Get
                Return CType(Me("FormColumn"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("FormColumn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memoryupline1() As Double
            Get
                Return CType(Me("memoryupline1"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memoryupline1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memoryupline2() As Double
            Get
                Return CType(Me("memoryupline2"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memoryupline2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memoryupline3() As Double
            Get
                Return CType(Me("memoryupline3"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memoryupline3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memoryupline4() As Double
            Get
                Return CType(Me("memoryupline4"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memoryupline4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memoryupline5() As Double
            Get
                Return CType(Me("memoryupline5"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memoryupline5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memoryupline6() As Double
            Get
                Return CType(Me("memoryupline6"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memoryupline6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memoryupline7() As Double
            Get
                Return CType(Me("memoryupline7"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memoryupline7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memoryupline8() As Double
            Get
                Return CType(Me("memoryupline8"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memoryupline8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memoryupline9() As Double
            Get
                Return CType(Me("memoryupline9"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memoryupline9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memoryupline10() As Double
            Get
                Return CType(Me("memoryupline10"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memoryupline10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memoryupline11() As Double
            Get
                Return CType(Me("memoryupline11"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memoryupline11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memoryupline12() As Double
            Get
                Return CType(Me("memoryupline12"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memoryupline12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memorydownline1() As Double
            Get
                Return CType(Me("memorydownline1"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memorydownline1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memorydownline2() As Double
            Get
                Return CType(Me("memorydownline2"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memorydownline2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memorydownline3() As Double
            Get
                Return CType(Me("memorydownline3"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memorydownline3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memorydownline4() As Double
            Get
                Return CType(Me("memorydownline4"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memorydownline4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memorydownline5() As Double
            Get
                Return CType(Me("memorydownline5"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memorydownline5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memorydownline6() As Double
            Get
                Return CType(Me("memorydownline6"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memorydownline6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memorydownline7() As Double
            Get
                Return CType(Me("memorydownline7"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memorydownline7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memorydownline8() As Double
            Get
                Return CType(Me("memorydownline8"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memorydownline8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memorydownline9() As Double
            Get
                Return CType(Me("memorydownline9"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memorydownline9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memorydownline10() As Double
            Get
                Return CType(Me("memorydownline10"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memorydownline10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memorydownline11() As Double
            Get
                Return CType(Me("memorydownline11"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memorydownline11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property memorydownline12() As Double
            Get
                Return CType(Me("memorydownline12"), Double)
            End Get
            Set(ByVal value As Double)
                Me("memorydownline12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property memorylinewidth() As Integer
            Get
                Return CType(Me("memorylinewidth"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("memorylinewidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property memorylinecolor1() As Integer
            Get
                Return CType(Me("memorylinecolor1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("memorylinecolor1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property memorylinecolor2() As Integer
            Get
                Return CType(Me("memorylinecolor2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("memorylinecolor2") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.TrendViewer.My.MySettings
            Get
                Return Global.TrendViewer.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace
