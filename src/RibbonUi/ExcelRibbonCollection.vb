' Gives typed access to the add-in's main ribbon through the ribbon collection base class.
Namespace RibbonUi
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend NotInheritable Class ExcelRibbonCollection
        Inherits Microsoft.Office.Tools.Ribbon.RibbonCollectionBase

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend ReadOnly Property MainRibbon() As EXCEL必备工具箱.ExcelToolsRibbon
            Get
                ' Looks up the ribbon instance of this type that the base collection holds.
                Return Me.GetRibbon(Of EXCEL必备工具箱.ExcelToolsRibbon)()
            End Get
        End Property

        Friend Sub New(ByVal factory As Microsoft.Office.Tools.Ribbon.RibbonFactory)
            MyBase.New(factory)
        End Sub

    End Class
End Namespace
