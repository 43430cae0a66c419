' Stand-in for Outlook's object model (Microsoft.Office.Interop.Outlook), which no package serves
' here: the members that the add-in calls, holding the contacts that the Outlook stand-in loads.
Imports System.Collections.Generic
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.Outlook

    Public Class Application
        Public Event ItemContextMenuDisplay(CommandBar As CommandBar, Selection As Selection)

        Public ReadOnly Property Session As New [NameSpace]

        ''' <summary>What Outlook does when the user right-clicks a selection of items.</summary>
        Public Sub PerformItemContextMenuDisplay(commandBar As CommandBar, selection As Selection)
            RaiseEvent ItemContextMenuDisplay(commandBar, selection)
        End Sub
    End Class

    Public Class [NameSpace]
        ''' <summary>The store's items.</summary>
        Public ReadOnly Property Items As New List(Of ContactItem)

        Public Function GetItemFromID(EntryIDItem As String) As Object
            Dim found = Items.Find(Function(item) item.EntryID = EntryIDItem)
            ' An unknown ID throws ArgumentException here, where Outlook raises a COM exception.
            ' The search covers only this list and takes no store argument.
            If found Is Nothing Then Throw New System.ArgumentException("No item has the EntryID " & EntryIDItem)
            Return found
        End Function
    End Class

    Public Class Selection
        Private ReadOnly selected As List(Of Object)

        Public Sub New(items As IEnumerable(Of Object))
            selected = New List(Of Object)(items)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return selected.Count
            End Get
        End Property

        ''' <summary>Counts from 1, as Outlook's collections do.</summary>
        Default Public ReadOnly Property Item(Index As Integer) As Object
            Get
                Return selected(Index - 1)
            End Get
        End Property
    End Class

    Public Class ContactItem
        Public ReadOnly Property [Class] As Integer = 40
        Public ReadOnly Property EntryID As String = System.Guid.NewGuid().ToString("N").ToUpperInvariant()
        Public Property FullName As String
        Public Property AssistantTelephoneNumber As String
        Public Property BusinessTelephoneNumber As String
        Public Property Business2TelephoneNumber As String
        Public Property CarTelephoneNumber As String
        Public Property CompanyMainTelephoneNumber As String
        Public Property HomeTelephoneNumber As String
        Public Property Home2TelephoneNumber As String
        Public Property MobileTelephoneNumber As String
        Public Property OtherTelephoneNumber As String
        Public Property PrimaryTelephoneNumber As String
    End Class

    Public Interface Inspectors
    End Interface

    Public Interface Inspector
    End Interface

    Public Interface Explorer
    End Interface

End Namespace
