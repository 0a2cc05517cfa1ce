Imports System.ComponentModel

Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class CopyMatchingFilesForm
    Inherits Form

    Private _components As IContainer

    Friend WithEvents Button1 As Button

    Friend WithEvents Button2 As Button

    Friend WithEvents Button3 As Button

    Friend WithEvents GroupBox1 As GroupBox

    Friend WithEvents Label1 As Label

    Friend WithEvents Button4 As Button

    Friend WithEvents DataTextBox As TextBox

    Friend WithEvents GroupBox2 As GroupBox

    Friend WithEvents Label2 As Label

    Friend WithEvents TypeComboBox As ComboBox

    Friend WithEvents OptionCheckBox2 As CheckBox

    Friend WithEvents GroupBox3 As GroupBox

    Friend WithEvents Button5 As Button

    Friend WithEvents ValueTextBox As TextBox

    Friend WithEvents SecondCheckBox As CheckBox

    Friend WithEvents GroupBox4 As GroupBox

    Friend WithEvents ThirdCheckBox As CheckBox

    Friend WithEvents ProgressBar1 As ProgressBar

    Friend WithEvents RadioButton2 As RadioButton

    Friend WithEvents RadioButton1 As RadioButton

    Friend WithEvents group2 As GroupBox

    Friend WithEvents FirstRadio As RadioButton

    Friend WithEvents group1 As GroupBox

    Friend WithEvents Label3 As Label

    Friend WithEvents SecondRadio As RadioButton

    Friend WithEvents Label4 As Label

    Friend WithEvents NameTextBox As TextBox

    Friend WithEvents OptionCheckBox As CheckBox

    Friend WithEvents FolderCheckBox As CheckBox

    ''' <summary>
    ''' Field initializers run before the constructor body, so this is already True while
    ''' InitializeComponent builds the controls and raises any events wired to them.
    ''' </summary>
    Private _isBusy As Boolean = True

    Private _isBusy2 As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skipped when called from the finalizer, where other managed objects must not be
            ' touched.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' In Finally so the base form still releases its handle and child controls even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
