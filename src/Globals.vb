' The VSTO-generated part of the add-in that the project lacks: the add-in, its factory and its ribbons.
Partial Friend NotInheritable Class Globals
    Private Sub New()
    End Sub

    Friend Shared Property ThisAddIn As ThisAddIn
    Friend Shared Property Factory As Global.Microsoft.Office.Tools.Excel.ApplicationFactory
    Private Shared _ribbons As ThisRibbonCollection

    Friend Shared ReadOnly Property Ribbons As ThisRibbonCollection
        Get
            If _ribbons Is Nothing Then _ribbons = New ThisRibbonCollection()
            Return _ribbons
        End Get
    End Property
End Class

Partial Friend NotInheritable Class ThisRibbonCollection
    Inherits Global.Microsoft.Office.Tools.Ribbon.RibbonCollectionBase

    Friend ReadOnly Property Ribbon1 As Global.DalroZo.DalroZo
        Get
            Return Me.GetRibbon(Of Global.DalroZo.DalroZo)()
        End Get
    End Property
End Class
