' Stand-in for the VSTO ribbon (Microsoft.Office.Tools.Ribbon): ribbon objects made through RibbonFactory,
' drawn by the host window, whose clicks raise the controls' events as Excel would.
Imports System.ComponentModel

Namespace Microsoft.Office.Tools.Ribbon
    Public Delegate Sub RibbonControlEventHandler(sender As Object, e As RibbonControlEventArgs)

    Public Enum RibbonControlIdType
        Custom = 0
        Office = 1
    End Enum

    Public Interface IRibbonExtension
    End Interface

    Public Class RibbonControlEventArgs
        Inherits EventArgs
    End Class

    Public Class RibbonControlId
        Public Property ControlIdType As RibbonControlIdType
    End Class

    ' Tabs, groups and controls: the designer's layout calls are accepted and change nothing here.
    Public Class RibbonComponent
        Inherits Component
        Public Property Name As String = ""
        Public Property Tag As Object

        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(Optional performLayout As Boolean = True)
        End Sub

        Public Sub PerformLayout()
        End Sub
    End Class

    Public Class RibbonControl
        Inherits RibbonComponent
        Public Property Label As String = ""
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property ShowImage As Boolean = True
        Public ReadOnly Property ControlId As New RibbonControlId

        ' What a click in the host window does: raise the control's Click as Excel does.
        Public Overridable Sub PerformClick()
        End Sub
    End Class

    Public Class RibbonTab
        Inherits RibbonControl
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
    End Class

    Public Class RibbonGroup
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonControl)
    End Class

    Public Class RibbonButton
        Inherits RibbonControl
        Public Event Click As RibbonControlEventHandler

        Public Overrides Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs())
        End Sub
    End Class

    ' Office flips Checked before it raises Click.
    Public Class RibbonToggleButton
        Inherits RibbonControl
        Public Property Checked As Boolean
        Public Event Click As RibbonControlEventHandler

        Public Overrides Sub PerformClick()
            Checked = Not Checked
            RaiseEvent Click(Me, New RibbonControlEventArgs())
        End Sub
    End Class

    Public Class RibbonCheckBox
        Inherits RibbonControl
        Public Property Checked As Boolean
        Public Event Click As RibbonControlEventHandler

        Public Overrides Sub PerformClick()
            Checked = Not Checked
            RaiseEvent Click(Me, New RibbonControlEventArgs())
        End Sub
    End Class

    Public Class RibbonSplitButton
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonControl)
    End Class

    Public Class RibbonGallery
        Inherits RibbonControl
        Public ReadOnly Property Buttons As New List(Of RibbonButton)
    End Class

    Public Class RibbonFactory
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
        Public Function CreateRibbonToggleButton() As RibbonToggleButton
            Return New RibbonToggleButton
        End Function
        Public Function CreateRibbonCheckBox() As RibbonCheckBox
            Return New RibbonCheckBox
        End Function
        Public Function CreateRibbonGallery() As RibbonGallery
            Return New RibbonGallery
        End Function
    End Class

    Public Class RibbonBase
        Inherits Component
        Implements IRibbonExtension
        Public ReadOnly Property Factory As RibbonFactory
        Public ReadOnly Property Tabs As New List(Of RibbonTab)
        Public Property Name As String = ""
        Public Property RibbonType As String = ""

        Protected Sub New(factory As RibbonFactory)
            Me.Factory = factory
            If factory IsNot Nothing Then factory.Ribbons.Add(Me)
        End Sub

        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(Optional performLayout As Boolean = True)
        End Sub

        Public Sub PerformLayout()
        End Sub
    End Class

    ' Typed access to the ribbons the add-in made (the designer's ThisRibbonCollection derives from it).
    Public Class RibbonCollectionBase
        Private ReadOnly factory As RibbonFactory

        Protected Sub New(factory As RibbonFactory)
            Me.factory = factory
        End Sub

        Protected Sub New()
            Me.New(If(Microsoft.Office.Tools.Excel.ApplicationFactory.Current Is Nothing, Nothing, Microsoft.Office.Tools.Excel.ApplicationFactory.Current.GetRibbonFactory()))
        End Sub

        Protected Function GetRibbon(Of T As RibbonBase)() As T
            If factory Is Nothing Then Return Nothing
            Return factory.Ribbons.OfType(Of T)().FirstOrDefault()
        End Function
    End Class
End Namespace
