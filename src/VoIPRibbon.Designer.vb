Partial Class VoIPRibbon
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New(Globals.Factory.GetRibbonFactory())

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Tab1 = Me.Factory.CreateRibbonTab()
        Me.Tordabex = Me.Factory.CreateRibbonGroup()
        Me.btnTordabexPopup = Me.Factory.CreateRibbonButton()
        Me.Tab1.SuspendLayout()
        Me.Tordabex.SuspendLayout()
        '
        'Tab1
        '
        Me.Tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab1.Groups.Add(Me.Tordabex)
        Me.Tab1.Label = "TabAddIns"
        Me.Tab1.Name = "Tab1"
        '
        'Tordabex
        '
        Me.Tordabex.Items.Add(Me.btnTordabexPopup)
        Me.Tordabex.Label = "Tordabex"
        Me.Tordabex.Name = "Tordabex"
        '
        'btnTordabexPopup
        '
        Me.btnTordabexPopup.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.btnTordabexPopup.Image = My.Resources.Resources.Dialup
        Me.btnTordabexPopup.Label = "Communicate with Tordabex "
        Me.btnTordabexPopup.Name = "btnTordabexPopup"
        Me.btnTordabexPopup.ShowImage = True
        '
        'VoIPRibbon
        '
        Me.Name = "VoIPRibbon"
        Me.RibbonType = "Microsoft.Outlook.Explorer, Microsoft.Outlook.Mail.Read"
        Me.Tabs.Add(Me.Tab1)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.Tordabex.ResumeLayout(False)
        Me.Tordabex.PerformLayout()

    End Sub

    Friend WithEvents Tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Tordabex As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents btnTordabexPopup As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class
