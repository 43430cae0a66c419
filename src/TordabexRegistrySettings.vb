''' <summary>
''' Holds the four Tordabex settings and moves them to and from
''' HKEY_CURRENT_USER\Software\TordabexSettings, so each Windows user keeps their own values.
''' </summary>
Public Class TordabexRegistrySettings

    Private strCallExtension As String
    Private strCallAuthToken As String
    Private strSMSOriginatorNumber As String
    Private strSMSAuthToken As String

    ''' <summary>
    ''' Plain get and set pass-throughs; nothing is stored until SaveSettingsToRegistry is called.
    ''' </summary>
    Public Property callExtension As String
        Get
            Return Me.strCallExtension
        End Get
        Set(ByVal value As String)
            Me.strCallExtension = value
        End Set
    End Property
    Public Property callAuthToken As String
        Get
            Return Me.strCallAuthToken
        End Get
        Set(ByVal value As String)
            Me.strCallAuthToken = value
        End Set
    End Property
    Public Property SMSOriginatorNumber As String
        Get
            Return Me.strSMSOriginatorNumber
        End Get
        Set(ByVal value As String)
            Me.strSMSOriginatorNumber = value
        End Set
    End Property
    Public Property SMSAuthToken As String
        Get
            Return Me.strSMSAuthToken
        End Get
        Set(ByVal value As String)
            Me.strSMSAuthToken = value
        End Set
    End Property

    Public Sub SaveSettingsToRegistry()

        ' CreateSubKey opens the key if it exists and creates it otherwise; the returned handle is
        ' closed at once because the writes below use full key paths.
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\TordabexSettings").Close()

        ' These value names must match the ones read in GetSettingsFromRegistry; the two SMS names
        ' differ from the property names.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TordabexSettings", "callExtension", Me.strCallExtension)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TordabexSettings", "callAuthToken", Me.strCallAuthToken)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TordabexSettings", "smsOriginator", Me.strSMSOriginatorNumber)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TordabexSettings", "smsAuthToken", Me.strSMSAuthToken)


    End Sub

    Public Sub GetSettingsFromRegistry()

        ' GetValue returns the given default, Nothing, when a value is absent, and Nothing when
        ' the key itself is missing, so a user with no saved settings gets four Nothing fields.
        Me.strCallExtension = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TordabexSettings", "callExtension", Nothing)
        Me.strCallAuthToken = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TordabexSettings", "callAuthToken", Nothing)
        Me.strSMSOriginatorNumber = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TordabexSettings", "smsOriginator", Nothing)
        Me.strSMSAuthToken = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TordabexSettings", "smsAuthToken", Nothing)

    End Sub

End Class
