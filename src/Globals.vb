' Gives the add-in shared access points to its add-in instance, the tools factory, its ribbons and
' its form regions. ThisAddIn and Factory are write-once links, and a second assignment throws.
' Ribbons and FormRegions build their wrapper collections lazily on first read. So Factory must be
' set before Ribbons is read, and ThisAddIn before FormRegions. Both collections then give
' per-window views keyed by an Inspector or an Explorer.
Imports Office = Microsoft.Office.Core
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Tools.Outlook

<Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "10.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCode()> _
Friend NotInheritable Class Globals

    Private Shared _ThisAddIn As Global.FirstOutlookAddin.ThisAddIn
    Private Shared _factory As Microsoft.Office.Tools.Outlook.Factory
    Private Shared _ThisRibbonCollection As ThisRibbonCollection
    Private Shared _ThisFormRegionCollection As ThisFormRegionCollection

    ''' <summary>
    ''' The private constructor stops outside code from creating instances; the class only holds
    ''' shared members.
    ''' </summary>
    Private Sub New()
    End Sub

    Friend Shared Property ThisAddIn As Global.FirstOutlookAddin.ThisAddIn
        Get
            Return _ThisAddIn
        End Get
        Set(ByVal value As Global.FirstOutlookAddin.ThisAddIn)
            ' The first value is kept and any later assignment throws NotSupportedException,
            ' unless the stored value is still Nothing.
            If _ThisAddIn Is Nothing Then
                _ThisAddIn = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property

    Friend Shared Property Factory As Microsoft.Office.Tools.Outlook.Factory
        Get
            Return _factory
        End Get
        Set(ByVal value As Microsoft.Office.Tools.Outlook.Factory)
            ' Same write-once rule as ThisAddIn.
            If _factory Is Nothing Then
                _factory = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property

    Friend Shared ReadOnly Property Ribbons As ThisRibbonCollection
        Get
            ' Built on first read and then cached; if Factory has not been set yet, the call on
            ' _factory throws NullReferenceException.
            If _ThisRibbonCollection Is Nothing Then
                _ThisRibbonCollection = New ThisRibbonCollection(_factory.GetRibbonFactory())
            End If
            Return _ThisRibbonCollection
        End Get
    End Property

    Friend Shared ReadOnly Property FormRegions As ThisFormRegionCollection
        Get
            If _ThisFormRegionCollection Is Nothing Then
                ' GetFormRegions with no argument supplies the add-in's whole list; the wrapper is
                ' cached after the first read.
                _ThisFormRegionCollection = New ThisFormRegionCollection(ThisAddIn.GetFormRegions())
            End If
            Return _ThisFormRegionCollection
        End Get
    End Property
End Class

<Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "10.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCode()> _
Friend NotInheritable Class ThisRibbonCollection
    Inherits Microsoft.Office.Tools.Ribbon.RibbonCollectionBase

    Friend Sub New(ByVal factory As Microsoft.Office.Tools.Ribbon.RibbonFactory)
        MyBase.New(factory)
    End Sub

    ''' <summary>
    ''' Indexing by an Inspector or Explorer returns, through the base class, the ribbons scoped to
    ''' that window as a collection of the same type.
    ''' </summary>
    Friend Default ReadOnly Property Item(ByVal inspector As Inspector) As ThisRibbonCollection
        Get
            Return Me.GetRibbonContextCollection(Of ThisRibbonCollection)(inspector)
        End Get
    End Property

    Friend Default ReadOnly Property Item(ByVal explorer As Explorer) As ThisRibbonCollection
        Get
            Return Me.GetRibbonContextCollection(Of ThisRibbonCollection)(explorer)
        End Get
    End Property


    <Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode"), _
     Global.System.Diagnostics.DebuggerNonUserCode()> _
    Friend ReadOnly Property VoIPRibbon() As VoIPRibbon
        Get
            Return Me.GetRibbon(Of VoIPRibbon)()
        End Get
    End Property
End Class

<Global.System.Diagnostics.DebuggerNonUserCode()> _
Friend NotInheritable Class ThisFormRegionCollection
    Inherits Microsoft.Office.Tools.Outlook.FormRegionCollectionBase

    Public Sub New(ByVal list As System.Collections.Generic.IList(Of Microsoft.Office.Tools.Outlook.IFormRegion))
        MyBase.New(list)
    End Sub

    ''' <summary>
    ''' Unlike the ribbons, per-window form regions are fetched from the add-in on each read and not
    ''' cached; the type argument names the collection type the result is cast to.
    ''' </summary>
    Friend Default ReadOnly Property Item(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer) As WindowFormRegionCollection
        Get
            Return CType(Globals.ThisAddIn.GetFormRegions(explorer, GetType(WindowFormRegionCollection)), WindowFormRegionCollection)
        End Get
    End Property

    Friend Default ReadOnly Property Item(ByVal inspector As Microsoft.Office.Interop.Outlook.Inspector) As WindowFormRegionCollection
        Get
            Return CType(Globals.ThisAddIn.GetFormRegions(inspector, GetType(WindowFormRegionCollection)), WindowFormRegionCollection)
        End Get
    End Property

End Class

''' <summary>
''' Per-window collection of form regions, returned by the ThisFormRegionCollection indexers.
''' </summary>
<Global.System.Diagnostics.DebuggerNonUserCode()> _
Friend NotInheritable Class WindowFormRegionCollection
    Inherits Microsoft.Office.Tools.Outlook.FormRegionCollectionBase

    Public Sub New(ByVal list As System.Collections.Generic.IList(Of Microsoft.Office.Tools.Outlook.IFormRegion))
        MyBase.New(list)
    End Sub


End Class
