' Stand-in for Outlook as the add-in's host, with the add-in runtime's loader: it holds the
' contacts, creates and starts the add-in, creates and loads its ribbons, raises the item context
' menu and stops the add-in. It does the host's part and no more.
Imports System.Collections.Generic
Imports System.Linq
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class AddInHost
    Implements IServiceProvider

    Public ReadOnly Property Application As New Outlook.Application
    Public ReadOnly Property AddIn As FirstOutlookAddin.ThisAddIn
    Public ReadOnly Property Ribbons As New List(Of RibbonBase)

    Public Sub New(contacts As IEnumerable(Of Outlook.ContactItem))
        Application.Session.Items.AddRange(contacts)
        AddIn = New FirstOutlookAddin.ThisAddIn(New Microsoft.Office.Tools.Outlook.Factory, Me)
        Dim entryPoint As IEntryPoint = AddIn
        entryPoint.Initialize()
        entryPoint.InitializeDataBindings()
        entryPoint.FinishInitialization()
        For Each ribbonType In AddIn.GetType().Assembly.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(RibbonBase)))
            Dim ribbon = CType(Activator.CreateInstance(ribbonType), RibbonBase)
            Ribbons.Add(ribbon)
            ribbon.PerformLoad()
        Next
    End Sub

    ''' <summary>A right-click on the selected items: gives the controls the add-in put on the menu.</summary>
    Public Function ShowItemContextMenu(selected As IEnumerable(Of Object)) As CommandBarControls
        Dim menu As New CommandBar
        Application.PerformItemContextMenuDisplay(menu, New Outlook.Selection(selected))
        Return menu.Controls
    End Function

    Public Sub Shutdown()
        CType(AddIn, IEntryPoint).OnShutdown()
    End Sub

    Private Function GetService(serviceType As Type) As Object Implements IServiceProvider.GetService
        Return If(serviceType Is GetType(Outlook.Application), Application, Nothing)
    End Function
End Class
