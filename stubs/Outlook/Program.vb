' Stand-in for Outlook's window: the add-in's ribbon above the contacts that a file names. A
' right-click on the list shows what the add-in put on the item context menu.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools.Ribbon
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class Program
    Inherits Form

    Private ReadOnly host As AddInHost
    Private ReadOnly contactList As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .MultiSelect = True, .HideSelection = False}

    ''' <summary>Usage: Outlook.exe CONTACTS-FILE (a header line of ContactItem properties, then a contact a line, comma-separated).</summary>
    Public Shared Sub Main(args As String())
        Windows.Forms.Application.Run(New Program(New AddInHost(ReadContacts(args(0)))))
    End Sub

    Private Shared Function ReadContacts(path As String) As List(Of Outlook.ContactItem)
        Dim lines = File.ReadAllLines(path).Where(Function(line) line.Trim() <> "").ToList()
        Dim properties = lines(0).Split(","c).Select(Function(name) GetType(Outlook.ContactItem).GetProperty(name.Trim())).ToList()
        Return lines.Skip(1).Select(Function(line)
                                        Dim contact As New Outlook.ContactItem
                                        Dim values = line.Split(","c)
                                        ' Values beyond the header's columns are dropped, and
                                        ' properties with no value on a line stay Nothing.
                                        For i = 0 To Math.Min(values.Length, properties.Count) - 1
                                            properties(i).SetValue(contact, values(i).Trim())
                                        Next
                                        Return contact
                                    End Function).ToList()
    End Function

    Public Sub New(host As AddInHost)
        Me.host = host
        Text = "Outlook stand-in"
        ClientSize = New Size(480, 360)
        contactList.Columns.Add("Contact", 200)
        contactList.Columns.Add("Mobile", 200)
        For Each contact In host.Application.Session.Items
            contactList.Items.Add(New ListViewItem({contact.FullName, contact.MobileTelephoneNumber}) With {.Tag = contact})
        Next
        AddHandler contactList.MouseUp, AddressOf ContactList_MouseUp
        Controls.Add(contactList)
        Dim tabs As New TabControl With {.Dock = DockStyle.Top, .Height = 110}
        For Each ribbonTab In host.Ribbons.SelectMany(Function(ribbon) ribbon.Tabs)
            Dim page As New TabPage(ribbonTab.Label)
            Dim groups As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
            For Each group In ribbonTab.Groups
                Dim box As New GroupBox With {.Text = group.Label, .Size = New Size(220, 76)}
                Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
                For Each ribbonButton In group.Items.OfType(Of RibbonButton)()
                    Dim button As New Button With {.Text = ribbonButton.Label, .AutoSize = True, .TextImageRelation = TextImageRelation.ImageBeforeText}
                    If ribbonButton.ShowImage Then button.Image = ribbonButton.Image
                    AddHandler button.Click, Sub() ribbonButton.PerformClick()
                    buttons.Controls.Add(button)
                Next
                box.Controls.Add(buttons)
                groups.Controls.Add(box)
            Next
            page.Controls.Add(groups)
            tabs.TabPages.Add(page)
        Next
        Controls.Add(tabs)
    End Sub

    Private Sub ContactList_MouseUp(sender As Object, e As MouseEventArgs)
        If e.Button <> MouseButtons.Right OrElse contactList.SelectedItems.Count = 0 Then Return
        Dim selected = contactList.SelectedItems.Cast(Of ListViewItem)().Select(Function(item) item.Tag)
        Dim menu As New ContextMenuStrip
        For Each control In host.ShowItemContextMenu(selected)
            ' Only the caption is shown. FaceId and BeginGroup, which Outlook draws as an icon and
            ' a separator, are ignored here.
            menu.Items.Add(control.Caption, Nothing, Sub() control.Execute())
        Next
        ' Unlike Outlook, which always shows its own menu items, nothing opens when the add-in
        ' added no control.
        If menu.Items.Count > 0 Then menu.Show(contactList, e.Location)
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        host.Shutdown()
        MyBase.OnFormClosed(e)
    End Sub
End Class
