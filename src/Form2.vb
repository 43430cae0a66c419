''' <summary>
''' Lets the user view and edit the call and SMS settings: loading fills the four text boxes from
''' the registry, Button1 writes them back and closes, and Button2 closes without saving.
''' </summary>
Public Class Form2

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        ' A new instance starts empty, and all four fields are set from the text boxes before
        ' saving, so every stored value is overwritten, blank ones included.
        Dim regSettings As New TordabexRegistrySettings

        regSettings.callExtension = Me.CallExtensionNumber.Text
        regSettings.callAuthToken = Me.CallAuthNumber.Text

        regSettings.SMSOriginatorNumber = Me.SMSOriginatorNumber.Text
        regSettings.SMSAuthToken = Me.SMSAuthenticationToken.Text

        regSettings.SaveSettingsToRegistry()

        Me.Close()

    End Sub

    Private Sub Form2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim regSettings As New TordabexRegistrySettings

        regSettings.GetSettingsFromRegistry()

        Me.CallExtensionNumber.Text = regSettings.callExtension
        Me.CallAuthNumber.Text = regSettings.callAuthToken

        Me.SMSOriginatorNumber.Text = regSettings.SMSOriginatorNumber
        Me.SMSAuthenticationToken.Text = regSettings.SMSAuthToken


    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
