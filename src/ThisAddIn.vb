' Adds a call button to Outlook's item context menu when exactly one contact is selected. Clicking
' it lists that contact's non-empty telephone numbers in Form1. The selected item's EntryID
' travels through the button's Parameter. CollectContactNumbers reads it back from there, so the
' menu must have been shown before numbers can be collected. Each menu display replaces the shared
' button reference.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class ThisAddIn
    Private WithEvents inspectors As Microsoft.Office.Interop.Outlook.Inspectors
    Private WithEvents CallContactButton As Microsoft.Office.Core.CommandBarButton
    ''' <summary>
    ''' Compared with the selected item's class to recognise a contact item.
    ''' </summary>
    Const olContactclass As Integer = 40

    Private Sub CallContactButton_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean) Handles CallContactButton.Click
        CallContactButtonClicked()
    End Sub

    Private strItemID As String
    Public Property ItemID() As String
        Get
            Return strItemID
        End Get
        Set(ByVal value As String)
            strItemID = value
            ' Numbers are looked up from the item held in the button's Parameter, not from the
            ' value stored here, and the returned dictionary is not kept.
            CollectContactNumbers()
        End Set
    End Property

    Public Sub Application_ItemContextMenuDisplay(ByVal CommandBar As Microsoft.Office.Core.CommandBar, ByVal Selection As Microsoft.Office.Interop.Outlook.Selection)
        If Selection.Count = 1 Then
            If Selection(1).class = olContactclass Then
                CallContactButton =
                CommandBar.Controls.Add(Microsoft.Office.Core.MsoControlType.msoControlButton)

                With CallContactButton
                    .BeginGroup = True
                    .Caption = "Call contact with Tordabex"
                    ' The EntryID stored here is what CollectContactNumbers later resolves back to
                    ' the contact.
                    .Parameter = Selection(1).EntryID
                    .FaceId = 17
                End With
            End If
        End If
    End Sub

    Sub CallContactButtonClicked()
        Dim newForm As New Form1
        ' A width of -2 sizes the second column to fit its header text.
        newForm.ListView1.Columns(1).Width = -2
        Dim ContactDictionary = CollectContactNumbers()
        For Each contactrecord As KeyValuePair(Of String, String) In ContactDictionary
            Dim SubItem(1) As String
            SubItem(0) = contactrecord.Key
            SubItem(1) = contactrecord.Value
            ' Empty numbers are skipped, so a contact with only a mobile number yields a single
            ' row.
            If SubItem(1) <> "" Then newForm.ListView1.Items.Add(New ListViewItem(SubItem))
        Next
        newForm.Refresh()
        newForm.Show()
    End Sub

    Public Function CollectContactNumbers()
        Dim contactNumbers As New Dictionary(Of String, String)
        Dim ContactItm As Outlook.ContactItem
        ' Fetches the contact by the EntryID left in the button's Parameter by the latest
        ' context-menu display.
        ContactItm = Me.Application.Session.GetItemFromID(CallContactButton.Parameter)
        contactNumbers.Add("Assistant", ContactItm.AssistantTelephoneNumber)
        contactNumbers.Add("Business", ContactItm.BusinessTelephoneNumber)
        contactNumbers.Add("Business 2", ContactItm.Business2TelephoneNumber)
        contactNumbers.Add("Car", ContactItm.CarTelephoneNumber)
        contactNumbers.Add("Company", ContactItm.CompanyMainTelephoneNumber)
        contactNumbers.Add("Home", ContactItm.HomeTelephoneNumber)
        contactNumbers.Add("Home 2", ContactItm.Home2TelephoneNumber)
        contactNumbers.Add("Mobile Telephone", ContactItm.MobileTelephoneNumber)
        contactNumbers.Add("Other", ContactItm.OtherTelephoneNumber)
        contactNumbers.Add("Primary", ContactItm.PrimaryTelephoneNumber)
        Return contactNumbers
    End Function

    Private Sub ThisAddIn_Startup()
        ' Registers the context-menu handler that creates the call button.
        AddHandler Application.ItemContextMenuDisplay, AddressOf Application_ItemContextMenuDisplay
    End Sub

    Private Sub ThisAddIn_Shutdown() Handles Me.Shutdown

    End Sub

End Class
