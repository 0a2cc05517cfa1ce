' Stand-in for the VSTO ribbon (Microsoft.Office.Tools.Ribbon): ribbon objects made through RibbonFactory,
' drawn by the host window, whose clicks raise the controls' events as Excel would.
Imports System.ComponentModel

Namespace Microsoft.Office.Tools.Ribbon
    Public Delegate Sub RibbonControlEventHandler(sender As Object, e As RibbonControlEventArgs)
    Public Delegate Sub RibbonUIEventHandler(sender As Object, e As RibbonUIEventArgs)

    Public Enum RibbonControlIdType
        Custom = 0
        Office = 1
    End Enum

    Public Enum RibbonButtonType
        Button = 0
        ToggleButton = 1
    End Enum

    Public Enum RibbonBoxStyle
        Horizontal = 0
        Vertical = 1
    End Enum

    Public Interface IRibbonExtension
    End Interface

    Public Class RibbonControlEventArgs
        Inherits EventArgs
        Public ReadOnly Property Control As RibbonControl
        Public ReadOnly Property RibbonUI As Microsoft.Office.Core.IRibbonUI

        Public Sub New(control As RibbonControl, Optional ribbonUI As Microsoft.Office.Core.IRibbonUI = Nothing)
            Me.Control = control : Me.RibbonUI = ribbonUI
        End Sub
    End Class

    Public Class RibbonUIEventArgs
        Inherits EventArgs
        Public ReadOnly Property RibbonUI As Microsoft.Office.Core.IRibbonUI

        Public Sub New(ribbonUI As Microsoft.Office.Core.IRibbonUI)
            Me.RibbonUI = ribbonUI
        End Sub
    End Class

    Public Class RibbonControlId
        Public Property ControlIdType As RibbonControlIdType
        Public Property OfficeId As String = ""
    End Class

    ' Tabs, groups and controls: the designer's layout calls are accepted and change nothing here.
    Public Class RibbonComponent
        Inherits Component
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Parent As RibbonComponent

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
        Public Property Description As String = ""
        Public Property ScreenTip As String = ""
        Public Property SuperTip As String = ""
        Public Property KeyTip As String = ""
        Public Property Image As Image
        Public Property ImageName As String = ""
        Public Property OfficeImageId As String = ""
        Public Property ShowImage As Boolean = True
        Public Property ShowLabel As Boolean = True
        Public Property ControlSize As Microsoft.Office.Core.RibbonControlSize
        Public ReadOnly Property Id As String
            Get
                Return Name
            End Get
        End Property
        Public ReadOnly Property ControlId As New RibbonControlId

        ' What a click in the host window does: raise the control's Click as Excel does.
        Public Overridable Sub PerformClick()
        End Sub
    End Class

    Public Class RibbonTab
        Inherits RibbonControl
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
        Public Property Position As Object
    End Class

    Public Class RibbonDialogLauncher
        Inherits RibbonControl
    End Class

    Public Class RibbonGroup
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonControl)
        Public Property DialogLauncher As RibbonDialogLauncher
        Public Property Position As Object
        Public Event DialogLauncherClick As RibbonControlEventHandler

        Public Overrides Sub PerformClick()
            RaiseEvent DialogLauncherClick(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonButton
        Inherits RibbonControl
        Public Event Click As RibbonControlEventHandler

        Public Overrides Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    ' Office flips Checked before it raises Click.
    Public Class RibbonToggleButton
        Inherits RibbonControl
        Public Property Checked As Boolean
        Public Event Click As RibbonControlEventHandler

        Public Overrides Sub PerformClick()
            Checked = Not Checked
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonCheckBox
        Inherits RibbonControl
        Public Property Checked As Boolean
        Public Event Click As RibbonControlEventHandler

        Public Overrides Sub PerformClick()
            Checked = Not Checked
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonSeparator
        Inherits RibbonControl
        Public Property Title As String = ""
    End Class

    Public Class RibbonLabel
        Inherits RibbonControl
    End Class

    Public Class RibbonBox
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonControl)
        Public Property BoxStyle As RibbonBoxStyle
    End Class

    Public Class RibbonButtonGroup
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonControl)
    End Class

    Public Class RibbonDropDownItem
        Inherits RibbonComponent
        Public Property Label As String = ""
        Public Property Image As Image
        Public Property OfficeImageId As String = ""
        Public Property ScreenTip As String = ""
        Public Property SuperTip As String = ""
    End Class

    Public Class RibbonMenu
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonControl)
        Public Property Dynamic As Boolean
        Public Property ItemSize As Microsoft.Office.Core.RibbonControlSize
        Public Event ItemsLoading As RibbonControlEventHandler
    End Class

    Public Class RibbonSplitButton
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonControl)
        Public Property ButtonType As RibbonButtonType
        Public Property Checked As Boolean
        Public Property ItemSize As Microsoft.Office.Core.RibbonControlSize
        Public Event Click As RibbonControlEventHandler

        Public Overrides Sub PerformClick()
            If ButtonType = RibbonButtonType.ToggleButton Then Checked = Not Checked
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonGallery
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonDropDownItem)
        Public ReadOnly Property Buttons As New List(Of RibbonButton)
        Public Property SelectedItem As RibbonDropDownItem
        Public Property ColumnCount As Integer
        Public Property RowCount As Integer
        Public Property Dynamic As Boolean
        Public Property ShowItemLabel As Boolean = True
        Public Property ShowItemImage As Boolean = True
        Public Event Click As RibbonControlEventHandler
        Public Event ButtonClick As RibbonControlEventHandler
        Public Event ItemsLoading As RibbonControlEventHandler

        Public Property SelectedItemIndex As Integer
            Get
                Return Items.IndexOf(SelectedItem)
            End Get
            Set(value As Integer)
                SelectedItem = If(value >= 0 AndAlso value < Items.Count, Items(value), Nothing)
            End Set
        End Property

        ' Picking an item: SelectedItem is set, then Click.
        Public Sub PerformClick(item As RibbonDropDownItem)
            SelectedItem = item
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub

        Public Sub PerformButtonClick(button As RibbonButton)
            RaiseEvent ButtonClick(button, New RibbonControlEventArgs(button))
            button.PerformClick()
        End Sub
    End Class

    Public Class RibbonDropDown
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonDropDownItem)
        Public ReadOnly Property Buttons As New List(Of RibbonButton)
        Public Property SelectedItem As RibbonDropDownItem
        Public Property SizeString As String = ""
        Public Event SelectionChanged As RibbonControlEventHandler
        Public Event ButtonClick As RibbonControlEventHandler
        Public Event ItemsLoading As RibbonControlEventHandler

        Public Property SelectedItemIndex As Integer
            Get
                Return Items.IndexOf(SelectedItem)
            End Get
            Set(value As Integer)
                SelectedItem = If(value >= 0 AndAlso value < Items.Count, Items(value), Nothing)
            End Set
        End Property

        Public Sub PerformSelect(item As RibbonDropDownItem)
            SelectedItem = item
            RaiseEvent SelectionChanged(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonEditBox
        Inherits RibbonControl
        Public Property Text As String = ""
        Public Property MaxLength As Integer
        Public Property SizeString As String = ""
        Public Event TextChanged As RibbonControlEventHandler

        Public Sub PerformTextChanged(text As String)
            Me.Text = text
            RaiseEvent TextChanged(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonComboBox
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonDropDownItem)
        Public Property Text As String = ""
        Public Property MaxLength As Integer
        Public Property SizeString As String = ""
        Public Event TextChanged As RibbonControlEventHandler
        Public Event ItemsLoading As RibbonControlEventHandler

        Public Sub PerformTextChanged(text As String)
            Me.Text = text
            RaiseEvent TextChanged(Me, New RibbonControlEventArgs(Me))
        End Sub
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
        Public Function CreateRibbonMenu() As RibbonMenu
            Return New RibbonMenu
        End Function
        Public Function CreateRibbonSplitButton() As RibbonSplitButton
            Return New RibbonSplitButton
        End Function
        Public Function CreateRibbonSeparator() As RibbonSeparator
            Return New RibbonSeparator
        End Function
        Public Function CreateRibbonDropDown() As RibbonDropDown
            Return New RibbonDropDown
        End Function
        Public Function CreateRibbonDropDownItem() As RibbonDropDownItem
            Return New RibbonDropDownItem
        End Function
        Public Function CreateRibbonLabel() As RibbonLabel
            Return New RibbonLabel
        End Function
        Public Function CreateRibbonEditBox() As RibbonEditBox
            Return New RibbonEditBox
        End Function
        Public Function CreateRibbonComboBox() As RibbonComboBox
            Return New RibbonComboBox
        End Function
        Public Function CreateRibbonBox() As RibbonBox
            Return New RibbonBox
        End Function
        Public Function CreateRibbonButtonGroup() As RibbonButtonGroup
            Return New RibbonButtonGroup
        End Function
        Public Function CreateRibbonDialogLauncher() As RibbonDialogLauncher
            Return New RibbonDialogLauncher
        End Function
    End Class

    Public Class RibbonBase
        Inherits Component
        Implements IRibbonExtension
        Public ReadOnly Property Factory As RibbonFactory
        Public ReadOnly Property Tabs As New List(Of RibbonTab)
        Public Property Name As String = ""
        Public Property RibbonType As String = ""
        Public Property RibbonUI As Microsoft.Office.Core.IRibbonUI
        Public Property Context As Object
        Public Event Load As RibbonUIEventHandler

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

        Friend Sub RaiseLoad()
            RaiseEvent Load(Me, New RibbonUIEventArgs(RibbonUI))
        End Sub
    End Class

    ' Typed access to the ribbons the add-in made (the designer's ThisRibbonCollection derives from it).
    Public Class RibbonCollectionBase
        Implements IEnumerable(Of RibbonBase)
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

        Public ReadOnly Property Count As Integer
            Get
                Return If(factory Is Nothing, 0, factory.Ribbons.Count)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of RibbonBase) Implements IEnumerable(Of RibbonBase).GetEnumerator
            Return If(factory Is Nothing, New List(Of RibbonBase), factory.Ribbons).GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace
