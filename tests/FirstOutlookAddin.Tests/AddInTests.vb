Imports System.Linq
Imports System.Windows.Forms
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools.Ribbon
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>An Outlook item that is not a contact (a note, class 44).</summary>
Public Class NoteItem
    Public ReadOnly Property [Class] As Integer = 44
End Class

''' <summary>Jobs 1 to 4 and 10, through the add-in as the Outlook stand-in starts it.</summary>
Public Class AddInTests

    ' The add-in's Globals may be set only once in a process, so every test shares one host.
    Private Shared ReadOnly ada As New Outlook.ContactItem With {.FullName = "Ada", .MobileTelephoneNumber = "07700 900123", .HomeTelephoneNumber = "", .PrimaryTelephoneNumber = "020 7946 0000"}
    Private Shared ReadOnly bob As New Outlook.ContactItem With {.FullName = "Bob", .CarTelephoneNumber = "07700 900456"}
    ''' <summary>
    ''' Built once, when the class is first used: the constructor starts the add-in and loads each
    ''' ribbon, so every test sees that started state.
    ''' </summary>
    Private Shared ReadOnly host As New OutlookHost.AddInHost({ada, bob})

    ''' <summary>
    ''' Compares the open Form1 instances before and after the action, so Single fails if the action
    ''' opens none or more than one. This relies on tests not running in parallel.
    ''' </summary>
    Private Shared Function OpenedForm(action As Action) As Form1
        Dim before = Application.OpenForms.OfType(Of Form1)().ToList()
        action()
        Return Application.OpenForms.OfType(Of Form1)().Except(before).Single()
    End Function

    Private Shared Function Rows(form As Form1) As String()
        ' Each row reads as its first two columns joined by an equals sign, for example Mobile
        ' Telephone=07700 900123.
        Return form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(item) item.SubItems(0).Text & "=" & item.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Public Sub StartJoinsTheAddInAndLoadsItsRibbon()
        Assert.Same(host.AddIn, Globals.ThisAddIn)
        Assert.NotNull(Globals.Factory)
        Assert.NotNull(host.AddIn.CustomTaskPanes)
        Dim ribbon = Globals.Ribbons.VoIPRibbon
        ' Single holds only while the add-in's assembly has exactly one ribbon class, since the
        ' host makes one ribbon for each subclass of RibbonBase.
        Assert.Same(host.Ribbons.Single(), ribbon)
        Assert.Equal("Tab1", ribbon.Tabs.Single().Name)
        Assert.Equal("Tordabex", ribbon.Tabs.Single().Groups.Single().Label)
        Dim button = CType(ribbon.Tabs.Single().Groups.Single().Items.Single(), RibbonButton)
        ' The label's trailing space is part of the expected value.
        Assert.Equal("Communicate with Tordabex ", button.Label)
        Assert.Equal(RibbonControlSize.RibbonControlSizeLarge, button.ControlSize)
        Assert.NotNull(button.Image)
    End Sub

    <Fact>
    Public Sub ContextMenuOfOneContactOffersTheCallEntry()
        Dim entry = host.ShowItemContextMenu({bob}).Single()
        Assert.Equal("Call contact with Tordabex", entry.Caption)
        Assert.Equal(17, entry.FaceId)
        Assert.True(entry.BeginGroup)
        ' The entry carries the contact's EntryID, which NameSpace.GetItemFromID can turn back
        ' into the contact.
        Assert.Equal(bob.EntryID, entry.Parameter)
    End Sub

    <Fact>
    Public Sub ContextMenuOfTwoItemsOrOfANonContactHasNoEntry()
        Assert.Empty(host.ShowItemContextMenu({ada, bob}))
        Assert.Empty(host.ShowItemContextMenu({New NoteItem}))
    End Sub

    <Fact>
    Public Sub CallEntryListsTheContactsNonEmptyNumbers()
        Dim entry = host.ShowItemContextMenu({ada}).Single()
        Using form = OpenedForm(AddressOf entry.Execute)
            ' Ada's empty home number gives no row, and the mobile row comes before the primary
            ' one.
            Assert.Equal({"Mobile Telephone=07700 900123", "Primary=020 7946 0000"}, Rows(form))
        End Using
    End Sub

    <Fact>
    Public Sub RibbonButtonOpensTheFormWithAnEmptyList()
        Using form = OpenedForm(AddressOf Globals.Ribbons.VoIPRibbon.btnTordabexPopup.PerformClick)
            Assert.Equal("Call or Message Contact", form.Text)
            Assert.Empty(Rows(form))
        End Using
    End Sub

    <Fact>
    Public Sub ShutdownDisposesTheTaskPanesAndRaisesShutdown()
        Dim events As New List(Of String)
        AddHandler host.AddIn.CustomTaskPanes.Disposed, Sub() events.Add("task panes disposed")
        AddHandler host.AddIn.Shutdown, Sub() events.Add("shutdown")
        host.Shutdown()
        ' Checks the order as well: the task panes are disposed before Shutdown is raised.
        Assert.Equal({"task panes disposed", "shutdown"}, events)
    End Sub

End Class
