' Windows form that places a voice call or sends an SMS to the number in txtNumberToDial by
' filling in a Tordabex request and calling DialNumber. It then shows the result in the first
' status label. Both buttons follow the same sequence: set the number, set the message if one is
' sent, set the CallOrSMS mode, dial, then read ServerResponseCode. The list view can fill the
' number field, and a third button opens Form2.
Imports Microsoft.Office.Tools

Public Class Form1

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim numberToContact = Me.txtNumberToDial.Text

        ' Only an empty string is rejected, so text made only of spaces still goes to DialNumber.
        If numberToContact <> "" Then

            Me.ToolStripStatusLabel1.Text = "Attempting call to: " & numberToContact

            Dim request As New Tordabex

            request.NumberToContact = numberToContact
            request.CallOrSMS = "call"

            request.DialNumber()

            ' Only "200" and "error" are matched, so any other code leaves the "Attempting call"
            ' text showing.
            Select Case request.ServerResponseCode
                Case "200"
                    Me.ToolStripStatusLabel1.Text = "Call to " & request.NumberToContact & " successfully placed"
                Case "error"
                    Me.ToolStripStatusLabel1.Text = "Call Failed: " & request.ServerResponseDescription
            End Select


        Else
            Me.ToolStripStatusLabel1.Text = "Please enter a valid number to contact"
        End If

    End Sub


    'End of Button1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Clear the status messages
        Me.ToolStripStatusLabel1.Text = ""
        Me.ToolStripStatusLabel2.Text = ""

    End Sub

    ''' <summary>
    ''' Runs on every edit, so the second label always reflects the current length.
    ''' </summary>
    Private Sub SMSTextBox_TextChanged(sender As Object, e As EventArgs) Handles SMSTextBox.TextChanged

        ' For example, 37 typed characters leave 123 of the 160.
        Dim maxLength As Integer = Me.SMSTextBox.MaxLength
        Dim messageLength As Integer = Me.SMSTextBox.TextLength
        Dim charsRemaining As Integer = maxLength - messageLength
        ' Clears any earlier call or SMS result once the message is edited.
        Me.ToolStripStatusLabel1.Text = ""
        Me.ToolStripStatusLabel2.Text = "SMS Length: " & messageLength.ToString() & "(Characters remaining:" & charsRemaining & ")"

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim numberToContact = Me.txtNumberToDial.Text

        If numberToContact <> "" Then

            Me.ToolStripStatusLabel1.Text = "Sending SMS to: " & numberToContact

            Dim request As New Tordabex

            request.NumberToContact = numberToContact
            request.SMSMessage = Me.SMSTextBox.Text
            request.CallOrSMS = "sms"

            request.DialNumber()

            ' As with calls, a code other than "200" or "error" leaves the "Sending SMS" text in
            ' place.
            Select Case request.ServerResponseCode
                Case "200"
                    Me.ToolStripStatusLabel1.Text = "SMS to " & request.NumberToContact & " successfully sent"
                Case "error"
                    Me.ToolStripStatusLabel1.Text = "Call Failed: " & request.ServerResponseDescription
            End Select


        Else
            Me.ToolStripStatusLabel1.Text = "Please enter a valid number to SMS"
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim setupPanel As New Form2
        ' Show is non-modal, so each click opens another Form2 instance.
        setupPanel.Show()

    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

        ' SelectedIndexChanged also fires when the selection is cleared, so an empty selection
        ' must be skipped.
        If Me.ListView1.SelectedItems.Count > 0 Then

            ' Takes the second column of the first selected row and expects every row to have at
            ' least two subitems.
            Me.txtNumberToDial.Text = Me.ListView1.SelectedItems(0).SubItems.Item(1).Text

        End If

    End Sub

End Class
