Option Strict On
Option Explicit On

Namespace My

    '''<summary>User settings (fixed-fee colour on screen review, layout sizes)</summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Simsa_정액수가색적용안함() As Boolean
            Get
                Return CType(Me("Simsa_정액수가색적용안함"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Simsa_정액수가색적용안함") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property Simsa_ControlsSize() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("Simsa_ControlsSize"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("Simsa_ControlsSize") = value
            End Set
        End Property
    End Class
End Namespace
