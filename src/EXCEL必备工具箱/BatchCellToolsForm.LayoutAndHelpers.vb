Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The layout the constructor calls and no piece holds (each declared control created,
    ' named and placed; FW3 is the workbook-scope option under its other name; the texts stay as the
    ' code sets them), the accessors the code uses for its own controls and for its sub-dialogs',
    ' and the small sheet and cell helpers it calls.
    Partial Public Class BatchCellToolsForm

        ' The scope options (selection / sheet / workbook) and the keep-open check.
        Private Shared Function GetFormatOptionOne(f As BatchCellToolsForm) As RadioButton
            Return f.FirstRadioButton
        End Function
        Private Shared Function GetFormatOptionTwo(f As BatchCellToolsForm) As RadioButton
            Return f.SheetScopeOption
        End Function
        Private Shared Function GetFormatOptionThree(f As BatchCellToolsForm) As RadioButton
            Return f.WorkbookScopeOption
        End Function
        Private Shared Function GetNotClosingCheckBox(f As BatchCellToolsForm) As CheckBox
            Return f.chk_PLnotClosing
        End Function

        ' The sub-dialogs' own scope options.
        Private Shared Function GetFormatOptionOneAlt(f As DeleteBlankLinesForm) As RadioButton
            Return f.FW1
        End Function
        Private Shared Function GetFormatOptionTwoAlt(f As DeleteBlankLinesForm) As RadioButton
            Return f.FW2
        End Function
        Private Shared Function GetZfcOptionOne(f As CellReplaceDialog) As RadioButton
            Return f.FW1
        End Function

        ' The message title the other tools' boxes carry (string 380).
        Private ReadOnly Property DTStitle As String
            Get
                Return ResourceStrings.StringTable.GetString(380)
            End Get
        End Property

        ' The help buttons' step (each tab's close button closes the form).
        Private Shared Sub ProcessItem(ByVal f As Form)
            ExcelExport.AddinGlobals.ShowHelp(f)
        End Sub

        ' One numeral character's value and whether it is a unit: AmountTextToNumberForm's classifier.
        Private Shared Function ClassifyInput(ByVal ch As String, ByRef isUnit As Boolean) As String
            Return AmountTextToNumberForm.ReadWorkbookValue(ch, isUnit)
        End Function

        ' An Excel error value counts as empty (as IsErrorValue tests it).
        Private Shared Function CheckValueEmpty(ByVal value As Object) As Boolean
            Return Validation.ExcelHelper.IsErrorValue(value)
        End Function

        Private Shared Function IsSheetProtected(ByVal ws As Excel.Worksheet) As Boolean
            Return ws.ProtectContents
        End Function
        Private Shared Function IsFilterModeOn(ByVal ws As Excel.Worksheet) As Boolean
            Return ws.FilterMode
        End Function
        Private Shared Sub ShowAllSheetData(ByVal ws As Excel.Worksheet)
            ws.ShowAllData()
        End Sub
        Private Shared Function GetWorkbookCount(ByVal wbs As Excel.Workbooks) As Integer
            Return wbs.Count
        End Function
        Private Shared Function GetRangeRow(ByVal r As Excel.Range) As Integer
            Return r.Row
        End Function
        Private Shared Function IsRangeEditAllowed(ByVal r As Excel.Range) As Boolean
            Return r.AllowEdit
        End Function
        Private Shared Sub ClearRangeComments(ByVal r As Excel.Range)
            r.ClearComments()
        End Sub

        ''' <summary>
        ''' Writes the rebuilt formula into the cell; False when Excel refuses it, and the cell then
        ''' keeps its old formula.
        ''' </summary>
        Private Shared Function TrySetRangeFormula(ByVal cell As Excel.Range, ByVal oldFormula As String, ByVal newFormula As String) As Boolean
            Try
                cell.Formula = newFormula
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._components = New System.ComponentModel.Container()
            Me.Command42 = New System.Windows.Forms.Button()
            Me.Frame2 = New System.Windows.Forms.GroupBox()
            Me.WorkbookScopeOption = New System.Windows.Forms.RadioButton()
            Me.SheetScopeOption = New System.Windows.Forms.RadioButton()
            Me.FirstRadioButton = New System.Windows.Forms.RadioButton()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.读取超链接内容 = New System.Windows.Forms.Button()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.批注 = New System.Windows.Forms.TabPage()
            Me.颜色 = New System.Windows.Forms.TabPage()
            Me.超链接 = New System.Windows.Forms.TabPage()
            Me.删除 = New System.Windows.Forms.TabPage()
            Me.简繁 = New System.Windows.Forms.TabPage()
            Me.其他 = New System.Windows.Forms.TabPage()
            Me.替换批注内容 = New System.Windows.Forms.Button()
            Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.Button5 = New System.Windows.Forms.Button()
            Me.Button6 = New System.Windows.Forms.Button()
            Me.Button4 = New System.Windows.Forms.Button()
            Me.Button7 = New System.Windows.Forms.Button()
            Me.chk_PLnotClosing = New System.Windows.Forms.CheckBox()
            Me.Button10 = New System.Windows.Forms.Button()
            Me.Button11 = New System.Windows.Forms.Button()
            Me.Button12 = New System.Windows.Forms.Button()
            Me.Button13 = New System.Windows.Forms.Button()
            Me.Button14 = New System.Windows.Forms.Button()
            Me.Button15 = New System.Windows.Forms.Button()
            Me.Command47 = New System.Windows.Forms.Button()
            Me.Button16 = New System.Windows.Forms.Button()
            Me.Button17 = New System.Windows.Forms.Button()
            Me.Button18 = New System.Windows.Forms.Button()
            Me.Button20 = New System.Windows.Forms.Button()
            Me.Button21 = New System.Windows.Forms.Button()
            Me.FW3 = Me.WorkbookScopeOption
            Me.Command113 = New System.Windows.Forms.Button()
            Me.Command111 = New System.Windows.Forms.Button()
            Me.Command110 = New System.Windows.Forms.Button()
            Me.Command109 = New System.Windows.Forms.Button()
            Me.Command103 = New System.Windows.Forms.Button()
            Me.Command102 = New System.Windows.Forms.Button()
            Me.Command101 = New System.Windows.Forms.Button()
            Me.Command100 = New System.Windows.Forms.Button()
            Me.Command84 = New System.Windows.Forms.Button()
            Me.Command83 = New System.Windows.Forms.Button()
            Me.Command81 = New System.Windows.Forms.Button()
            Me.Command50 = New System.Windows.Forms.Button()
            Me.Command49 = New System.Windows.Forms.Button()
            Me.Command48 = New System.Windows.Forms.Button()
            Me.Command46 = New System.Windows.Forms.Button()
            Me.Command45 = New System.Windows.Forms.Button()
            Me.Command43 = New System.Windows.Forms.Button()
            Me.Button8 = New System.Windows.Forms.Button()
            Me.Button9 = New System.Windows.Forms.Button()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.公式 = New System.Windows.Forms.TabPage()
            Me.字符 = New System.Windows.Forms.TabPage()
            Me.Button19 = New System.Windows.Forms.Button()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.TabControl1.SuspendLayout()
            Me.SuspendLayout()
            '
            'TabControl1
            '
            Me.TabControl1.Controls.Add(Me.批注)
            Me.TabControl1.Controls.Add(Me.颜色)
            Me.TabControl1.Controls.Add(Me.超链接)
            Me.TabControl1.Controls.Add(Me.删除)
            Me.TabControl1.Controls.Add(Me.简繁)
            Me.TabControl1.Controls.Add(Me.其他)
            Me.TabControl1.Controls.Add(Me.公式)
            Me.TabControl1.Controls.Add(Me.字符)
            '
            '批注
            '
            Me.批注.Name = "批注"
            Me.批注.UseVisualStyleBackColor = True
            '
            '颜色
            '
            Me.颜色.Name = "颜色"
            Me.颜色.UseVisualStyleBackColor = True
            '
            '超链接
            '
            Me.超链接.Name = "超链接"
            Me.超链接.UseVisualStyleBackColor = True
            '
            '删除
            '
            Me.删除.Name = "删除"
            Me.删除.UseVisualStyleBackColor = True
            '
            '简繁
            '
            Me.简繁.Name = "简繁"
            Me.简繁.UseVisualStyleBackColor = True
            '
            '其他
            '
            Me.其他.Name = "其他"
            Me.其他.UseVisualStyleBackColor = True
            '
            '公式
            '
            Me.公式.Name = "公式"
            Me.公式.UseVisualStyleBackColor = True
            '
            '字符
            '
            Me.字符.Name = "字符"
            Me.字符.UseVisualStyleBackColor = True
            Me.TabControl1.Location = New System.Drawing.Point(8, 8)
            Me.TabControl1.Name = "TabControl1"
            Me.TabControl1.SelectedIndex = 0
            Me.TabControl1.Size = New System.Drawing.Size(744, 48)
            Me.Command42.Location = New System.Drawing.Point(8, 64)
            Me.Command42.Name = "Command42"
            Me.Command42.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command42)
            Me.Frame2.Location = New System.Drawing.Point(188, 64)
            Me.Frame2.Name = "Frame2"
            Me.Frame2.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Frame2)
            Me.WorkbookScopeOption.Location = New System.Drawing.Point(368, 64)
            Me.WorkbookScopeOption.Name = "WorkbookScopeOption"
            Me.WorkbookScopeOption.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.WorkbookScopeOption)
            Me.SheetScopeOption.Location = New System.Drawing.Point(548, 64)
            Me.SheetScopeOption.Name = "SheetScopeOption"
            Me.SheetScopeOption.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.SheetScopeOption)
            Me.FirstRadioButton.Location = New System.Drawing.Point(8, 92)
            Me.FirstRadioButton.Name = "FirstRadioButton"
            Me.FirstRadioButton.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.FirstRadioButton)
            Me.Button1.Location = New System.Drawing.Point(188, 92)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button1)
            Me.Button2.Location = New System.Drawing.Point(368, 92)
            Me.Button2.Name = "Button2"
            Me.Button2.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button2)
            Me.读取超链接内容.Location = New System.Drawing.Point(548, 92)
            Me.读取超链接内容.Name = "读取超链接内容"
            Me.读取超链接内容.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.读取超链接内容)
            Me.Label1.Location = New System.Drawing.Point(8, 120)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Label1)
            Me.替换批注内容.Location = New System.Drawing.Point(188, 120)
            Me.替换批注内容.Name = "替换批注内容"
            Me.替换批注内容.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.替换批注内容)
            Me.LinkLabel1.Location = New System.Drawing.Point(368, 120)
            Me.LinkLabel1.Name = "LinkLabel1"
            Me.LinkLabel1.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.LinkLabel1)
            Me.Label2.Location = New System.Drawing.Point(548, 120)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Label2)
            Me.Button3.Location = New System.Drawing.Point(8, 148)
            Me.Button3.Name = "Button3"
            Me.Button3.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button3)
            Me.Button5.Location = New System.Drawing.Point(188, 148)
            Me.Button5.Name = "Button5"
            Me.Button5.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button5)
            Me.Button6.Location = New System.Drawing.Point(368, 148)
            Me.Button6.Name = "Button6"
            Me.Button6.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button6)
            Me.Button4.Location = New System.Drawing.Point(548, 148)
            Me.Button4.Name = "Button4"
            Me.Button4.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button4)
            Me.Button7.Location = New System.Drawing.Point(8, 176)
            Me.Button7.Name = "Button7"
            Me.Button7.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button7)
            Me.chk_PLnotClosing.Location = New System.Drawing.Point(188, 176)
            Me.chk_PLnotClosing.Name = "chk_PLnotClosing"
            Me.chk_PLnotClosing.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.chk_PLnotClosing)
            Me.Button10.Location = New System.Drawing.Point(368, 176)
            Me.Button10.Name = "Button10"
            Me.Button10.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button10)
            Me.Button11.Location = New System.Drawing.Point(548, 176)
            Me.Button11.Name = "Button11"
            Me.Button11.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button11)
            Me.Button12.Location = New System.Drawing.Point(8, 204)
            Me.Button12.Name = "Button12"
            Me.Button12.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button12)
            Me.Button13.Location = New System.Drawing.Point(188, 204)
            Me.Button13.Name = "Button13"
            Me.Button13.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button13)
            Me.Button14.Location = New System.Drawing.Point(368, 204)
            Me.Button14.Name = "Button14"
            Me.Button14.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button14)
            Me.Button15.Location = New System.Drawing.Point(548, 204)
            Me.Button15.Name = "Button15"
            Me.Button15.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button15)
            Me.Command47.Location = New System.Drawing.Point(8, 232)
            Me.Command47.Name = "Command47"
            Me.Command47.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command47)
            Me.Button16.Location = New System.Drawing.Point(188, 232)
            Me.Button16.Name = "Button16"
            Me.Button16.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button16)
            Me.Button17.Location = New System.Drawing.Point(368, 232)
            Me.Button17.Name = "Button17"
            Me.Button17.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button17)
            Me.Button18.Location = New System.Drawing.Point(548, 232)
            Me.Button18.Name = "Button18"
            Me.Button18.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button18)
            Me.Button20.Location = New System.Drawing.Point(8, 260)
            Me.Button20.Name = "Button20"
            Me.Button20.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button20)
            Me.Button21.Location = New System.Drawing.Point(188, 260)
            Me.Button21.Name = "Button21"
            Me.Button21.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button21)
            Me.Command113.Location = New System.Drawing.Point(548, 260)
            Me.Command113.Name = "Command113"
            Me.Command113.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command113)
            Me.Command111.Location = New System.Drawing.Point(8, 288)
            Me.Command111.Name = "Command111"
            Me.Command111.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command111)
            Me.Command110.Location = New System.Drawing.Point(188, 288)
            Me.Command110.Name = "Command110"
            Me.Command110.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command110)
            Me.Command109.Location = New System.Drawing.Point(368, 288)
            Me.Command109.Name = "Command109"
            Me.Command109.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command109)
            Me.Command103.Location = New System.Drawing.Point(548, 288)
            Me.Command103.Name = "Command103"
            Me.Command103.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command103)
            Me.Command102.Location = New System.Drawing.Point(8, 316)
            Me.Command102.Name = "Command102"
            Me.Command102.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command102)
            Me.Command101.Location = New System.Drawing.Point(188, 316)
            Me.Command101.Name = "Command101"
            Me.Command101.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command101)
            Me.Command100.Location = New System.Drawing.Point(368, 316)
            Me.Command100.Name = "Command100"
            Me.Command100.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command100)
            Me.Command84.Location = New System.Drawing.Point(548, 316)
            Me.Command84.Name = "Command84"
            Me.Command84.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command84)
            Me.Command83.Location = New System.Drawing.Point(8, 344)
            Me.Command83.Name = "Command83"
            Me.Command83.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command83)
            Me.Command81.Location = New System.Drawing.Point(188, 344)
            Me.Command81.Name = "Command81"
            Me.Command81.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command81)
            Me.Command50.Location = New System.Drawing.Point(368, 344)
            Me.Command50.Name = "Command50"
            Me.Command50.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command50)
            Me.Command49.Location = New System.Drawing.Point(548, 344)
            Me.Command49.Name = "Command49"
            Me.Command49.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command49)
            Me.Command48.Location = New System.Drawing.Point(8, 372)
            Me.Command48.Name = "Command48"
            Me.Command48.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command48)
            Me.Command46.Location = New System.Drawing.Point(188, 372)
            Me.Command46.Name = "Command46"
            Me.Command46.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command46)
            Me.Command45.Location = New System.Drawing.Point(368, 372)
            Me.Command45.Name = "Command45"
            Me.Command45.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command45)
            Me.Command43.Location = New System.Drawing.Point(548, 372)
            Me.Command43.Name = "Command43"
            Me.Command43.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command43)
            Me.Button8.Location = New System.Drawing.Point(8, 400)
            Me.Button8.Name = "Button8"
            Me.Button8.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button8)
            Me.Button9.Location = New System.Drawing.Point(188, 400)
            Me.Button9.Name = "Button9"
            Me.Button9.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button9)
            Me.Label3.Location = New System.Drawing.Point(368, 400)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Label3)
            Me.Label9.Location = New System.Drawing.Point(548, 400)
            Me.Label9.Name = "Label9"
            Me.Label9.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Label9)
            Me.Label8.Location = New System.Drawing.Point(8, 428)
            Me.Label8.Name = "Label8"
            Me.Label8.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Label8)
            Me.Button19.Location = New System.Drawing.Point(188, 428)
            Me.Button19.Name = "Button19"
            Me.Button19.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button19)
            Me.Label4.Location = New System.Drawing.Point(368, 428)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Label4)
            '
            'BatchCellToolsForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(760, 464)
            Me.Controls.Add(Me.TabControl1)
            Me.Name = "BatchCellToolsForm"
            Me.TabControl1.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub
    End Class
End Namespace
