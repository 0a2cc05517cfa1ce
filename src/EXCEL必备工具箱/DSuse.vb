' Designer half of a form that owns a component container, disposed with the form, and creates its
' history and favourites forms when it is constructed.
Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class DSuse
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Private _cancellationTokenSource As System.Threading.CancellationTokenSource
    Public CodeStr As String = ""
    Private _isReady As Boolean = True
    ''' <summary>
    ''' Field initializers run before InitializeComponent, so each new DSuse builds its own
    ''' DShistory and dsFavorite.
    ''' </summary>
    Public DShistoryForm As DShistory = New DShistory()
    ' 初始化收藏窗体
    Public DSFavoriteForm As dsFavorite = New dsFavorite()
    Private Shared _defaultInstance As DSuse

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Inside Finally, so the base form still releases its handle even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
