Namespace EXCEL必备工具箱
Partial Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Command113 As System.Windows.Forms.Button
    Public WithEvents Command111 As System.Windows.Forms.Button
    Public WithEvents Command110 As System.Windows.Forms.Button
    Public WithEvents Command109 As System.Windows.Forms.Button
    Public WithEvents Command103 As System.Windows.Forms.Button
    Public WithEvents Command102 As System.Windows.Forms.Button
    Public WithEvents Command101 As System.Windows.Forms.Button
    Public WithEvents Command100 As System.Windows.Forms.Button
    Public WithEvents Command84 As System.Windows.Forms.Button
    Public WithEvents Command83 As System.Windows.Forms.Button
    Public WithEvents Command81 As System.Windows.Forms.Button
    Public WithEvents Command50 As System.Windows.Forms.Button
    Public WithEvents Command49 As System.Windows.Forms.Button
    Public WithEvents Command48 As System.Windows.Forms.Button
    Public WithEvents Command46 As System.Windows.Forms.Button
    Public WithEvents Command45 As System.Windows.Forms.Button
    Public WithEvents Command43 As System.Windows.Forms.Button
End Class
End Namespace
