' Stand-in for the Office tools' add-in runtime (Microsoft.Office.Tools, .Outlook and .Ribbon, and
' Microsoft.VisualStudio.Tools.Applications.Runtime), which no package serves here: the base
' classes that the add-in's generated code derives from, and the ribbon objects that keep what is
' set on them. The Outlook stand-in plays the loader's part through IEntryPoint.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Linq
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.VisualStudio.Tools.Applications.Runtime

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime

    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute

        Public Sub New(index As Integer)
        End Sub
    End Class

    ''' <summary>The calls through which the loader starts and stops an add-in.</summary>
    Public Interface IEntryPoint
        Sub Initialize()
        Sub InitializeDataBindings()
        Sub FinishInitialization()
        Sub OnShutdown()
    End Interface

    ''' <summary>The data cache of a document; an add-in has none.</summary>
    Public Interface ICachedDataHost
        ReadOnly Property IsCacheInitialized As Boolean
        Sub FillCachedData(hostItem As Object)
        Sub StartCaching(hostItem As Object, memberName As String)
        Sub StopCaching(hostItem As Object, memberName As String)
        Function IsCached(hostItem As Object, memberName As String) As Boolean
        Function NeedsFill(hostItem As Object, memberName As String) As Boolean
    End Interface

End Namespace

Namespace Microsoft.Office.Tools

    Public Class CustomTaskPaneCollection
        Inherits Component

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Outlook

    Public Interface IFormRegion
    End Interface

    Public MustInherit Class FormRegionCollectionBase
        Inherits ObjectModel.ReadOnlyCollection(Of IFormRegion)

        Protected Sub New(list As IList(Of IFormRegion))
            MyBase.New(list)
        End Sub
    End Class

    ''' <summary>What the loader hands the add-in to make its runtime objects.</summary>
    Public Class Factory
        Private ReadOnly ribbonFactory As New RibbonFactory

        Public Function GetRibbonFactory() As RibbonFactory
            Return ribbonFactory
        End Function

        Public Function CreateCustomTaskPaneCollection(hostItemProvider As Object, serviceProvider As IServiceProvider, primaryCookie As String, identifier As String, containerComponent As Object) As Microsoft.Office.Tools.CustomTaskPaneCollection
            ' Every argument is ignored here, and each call gives a new, empty collection, where
            ' the library's collection belongs to the given host.
            Return New Microsoft.Office.Tools.CustomTaskPaneCollection
        End Function
    End Class

    Public MustInherit Class OutlookAddInBase
        Implements IEntryPoint

        Private ReadOnly serviceProvider As IServiceProvider

        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        ''' <summary>
        ''' Only the service provider is kept. The factory, cookie and identifier are ignored here.
        ''' </summary>
        Protected Sub New(factory As Factory, serviceProvider As IServiceProvider, primaryCookie As String, identifier As String)
            Me.serviceProvider = serviceProvider
        End Sub

        Protected ReadOnly Property DataHost As ICachedDataHost

        Protected Overridable Sub Initialize()
        End Sub

        Protected Overridable Sub InitializeDataBindings()
        End Sub

        Protected Overridable Sub FinishInitialization()
        End Sub

        Protected Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnShutdown()
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

        Protected Sub BeginInit()
        End Sub

        Protected Sub EndInit()
        End Sub

        ''' <summary>The host's object of that type, from the loader's service provider.</summary>
        Protected Function GetHostItem(Of T)(type As Type, primaryCookie As String) As T
            ' The cookie is ignored. The result is whatever the loader's provider gives for the
            ' type, which for AddInHost is the Application or Nothing.
            Return CType(serviceProvider.GetService(type), T)
        End Function

        ''' <summary>This add-in declares no form regions.</summary>
        Public Function GetFormRegions() As IList(Of IFormRegion)
            Return New List(Of IFormRegion)
        End Function

        Public Function GetFormRegions(window As Object, formRegionCollectionType As Type) As FormRegionCollectionBase
            Return CType(Activator.CreateInstance(formRegionCollectionType, GetFormRegions()), FormRegionCollectionBase)
        End Function

        Private Sub EntryInitialize() Implements IEntryPoint.Initialize
            Initialize()
        End Sub

        Private Sub EntryInitializeDataBindings() Implements IEntryPoint.InitializeDataBindings
            InitializeDataBindings()
        End Sub

        Private Sub EntryFinishInitialization() Implements IEntryPoint.FinishInitialization
            FinishInitialization()
        End Sub

        Private Sub EntryOnShutdown() Implements IEntryPoint.OnShutdown
            OnShutdown()
        End Sub
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Ribbon

    Public Enum RibbonControlIdType
        Office = 1
    End Enum

    Public Class RibbonControlId
        Public Property ControlIdType As RibbonControlIdType
    End Class

    Public Class RibbonUIEventArgs
        Inherits EventArgs
    End Class

    Public Class RibbonControlEventArgs
        Inherits EventArgs
    End Class

    Public Class RibbonFactory
        ''' <summary>The ribbons made with this factory, for the add-in's ribbon collection.</summary>
        Friend ReadOnly Ribbons As New List(Of RibbonBase)

        Public Function CreateRibbonTab() As RibbonTab
            Return New RibbonTab
        End Function

        Public Function CreateRibbonGroup() As RibbonGroup
            Return New RibbonGroup
        End Function

        Public Function CreateRibbonButton() As RibbonButton
            Return New RibbonButton
        End Function
    End Class

    Public MustInherit Class RibbonBase
        Inherits Component

        Public Event Load(sender As Object, e As RibbonUIEventArgs)

        Protected Sub New(factory As RibbonFactory)
            Me.Factory = factory
            ' Each ribbon registers itself with its factory, in a list the library does not have,
            ' so that GetRibbon can find it.
            factory.Ribbons.Add(Me)
        End Sub

        Public ReadOnly Property Factory As RibbonFactory
        Public Property Name As String
        Public Property RibbonType As String
        Public ReadOnly Property Tabs As New List(Of RibbonTab)

        ''' <summary>What Office does once it has the ribbon's layout.</summary>
        Public Sub PerformLoad()
            RaiseEvent Load(Me, New RibbonUIEventArgs)
        End Sub
    End Class

    Public MustInherit Class RibbonCollectionBase
        Private ReadOnly factory As RibbonFactory

        Protected Sub New(factory As RibbonFactory)
            Me.factory = factory
        End Sub

        Protected Function GetRibbon(Of T As RibbonBase)() As T
            ' Gives the first ribbon of that type made with this factory, or Nothing if none has
            ' been made yet.
            Return factory.Ribbons.OfType(Of T)().FirstOrDefault()
        End Function

        ''' <summary>The Outlook stand-in has one window, so its ribbons are the add-in's.</summary>
        Protected Function GetRibbonContextCollection(Of T As RibbonCollectionBase)(context As Object) As T
            Return DirectCast(CObj(Me), T)
        End Function
    End Class

    ''' <summary>Ribbon parts have no layout of their own to suspend here.</summary>
    Public MustInherit Class RibbonComponent
        Inherits Component

        Public Property Name As String
        Public Property Label As String

        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(performLayout As Boolean)
        End Sub

        Public Sub PerformLayout()
        End Sub
    End Class

    Public Class RibbonTab
        Inherits RibbonComponent

        Public ReadOnly Property ControlId As New RibbonControlId
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
    End Class

    Public Class RibbonGroup
        Inherits RibbonComponent

        Public ReadOnly Property Items As New List(Of RibbonComponent)
    End Class

    Public Class RibbonButton
        Inherits RibbonComponent

        Public Event Click(sender As Object, e As RibbonControlEventArgs)

        Public Property ControlSize As RibbonControlSize
        Public Property Image As System.Drawing.Image
        Public Property ShowImage As Boolean

        Public Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs)
        End Sub
    End Class

End Namespace
