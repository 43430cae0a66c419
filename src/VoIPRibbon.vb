''' <summary>
''' A ribbon button opens Form1 with its second list column sized to its header, without filling in
''' any contact numbers.
''' </summary>
Public Class VoIPRibbon

    Private Sub VoIPRibbon_Load(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonUIEventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnTordabexPopup_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles btnTordabexPopup.Click
        Dim newForm As New Form1
        newForm.ListView1.Columns(1).Width = -2
        newForm.Show()
    End Sub

End Class
