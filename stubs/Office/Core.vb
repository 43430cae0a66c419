' Stand-in for Office's command bars (Microsoft.Office.Core), which no package serves here: a
' command bar whose controls the add-in adds, and the buttons whose Click the host raises.
Imports System.Collections.Generic

Namespace Microsoft.Office.Core

    Public Enum MsoControlType
        msoControlButton = 1
    End Enum

    Public Enum RibbonControlSize
        RibbonControlSizeLarge = 1
    End Enum

    Public Class CommandBar
        Public ReadOnly Property Controls As New CommandBarControls
    End Class

    Public Class CommandBarControls
        Inherits List(Of CommandBarButton)

        Public Overloads Function Add(Type As MsoControlType) As CommandBarButton
            Dim button As New CommandBarButton
            Add(button)
            Return button
        End Function
    End Class

    Public Class CommandBarButton
        Public Event Click(Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

        Public Property BeginGroup As Boolean
        Public Property Caption As String
        Public Property Parameter As String
        Public Property FaceId As Integer

        ''' <summary>Runs the button as a click on it does.</summary>
        Public Sub Execute()
            Dim cancelDefault As Boolean
            RaiseEvent Click(Me, cancelDefault)
        End Sub
    End Class

End Namespace
