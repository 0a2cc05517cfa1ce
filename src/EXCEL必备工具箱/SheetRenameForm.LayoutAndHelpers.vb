Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The accessors the code uses for its own controls, the helpers it calls and no piece
    ' holds, and the layout the constructor calls (each declared control created, named and placed:
    ' workbook scope, sheet scope, one tab per renaming mode, as the code reads them).
    Partial Public Class SheetRenameForm

        ' Workbook scope: the active workbook only.
        Private Shared Function GetRadioOnly(f As SheetRenameForm) As RadioButton
            Return f.RadioOnly
        End Function
        ' Sheet scope: Option1..Option6; Option5 takes the sheet name (SHtext, "contains" when
        ' OptionCheck is ticked), Option6 the index list (XHtext).
        Private Shared Function ReadOption1(f As SheetRenameForm) As RadioButton
            Return f.Option1
        End Function
        Private Shared Function GetOption2(f As SheetRenameForm) As RadioButton
            Return f.Option2
        End Function
        Private Shared Function ReadOption4(f As SheetRenameForm) As RadioButton
            Return f.Option4
        End Function
        Private Shared Function ReadOption5(f As SheetRenameForm) As RadioButton
            Return f.Option5
        End Function
        Private Shared Function ReadOption6(f As SheetRenameForm) As RadioButton
            Return f.Option6
        End Function
        Private Shared Function GetSheetNameText(f As SheetRenameForm) As TextBox
            Return f.SHtext
        End Function
        Private Shared Function GetMainHeader(f As SheetRenameForm) As CheckBox
            Return f.OptionCheck
        End Function
        Private Shared Function GetColumnHeaderText(f As SheetRenameForm) As TextBox
            Return f.XHtext
        End Function
        ' Numbering tab: the name text is used while Achk is ticked, from the start number; the
        ' descending order's number-first choice is ModeRadio.
        Private Shared Function GetApplyCheck(f As SheetRenameForm) As CheckBox
            Return f.Achk
        End Function
        Private Shared Function GetSearchBox(f As SheetRenameForm) As NumericUpDown
            Return f.FirstNumeric
        End Function
        Private Shared Function GetSourceBox(f As SheetRenameForm) As RadioButton
            Return f.ModeRadio
        End Function
        ' Cell tab: the address box (InputTextBox) and the list-of-names choice (SecondOptionRadio).
        Private Shared Function GetDefaultAddress(f As SheetRenameForm) As TextBox
            Return f.InputTextBox
        End Function
        Private Shared Function GetRadioAllSheets(f As SheetRenameForm) As RadioButton
            Return f.SecondOptionRadio
        End Function
        ' Prefix/suffix tab: one text, added before (ChoiceRadio) or after (ThirdOptionRadio) the name.
        Private Shared Function GetSelectionLabel(f As SheetRenameForm) As RadioButton
            Return f.ChoiceRadio
        End Function
        Private Shared Function GetResultPanel(f As SheetRenameForm) As RadioButton
            Return f.ThirdOptionRadio
        End Function
        Private Shared Function GetColumnBox(f As SheetRenameForm) As TextBox
            Return f.OutputTextBox
        End Function
        ' Cut tab: the number of characters cut.
        Private Shared Function GetDescriptionBox(f As SheetRenameForm) As NumericUpDown
            Return f.SecondNumeric
        End Function
        ' Replace tab: the text searched for.
        Private Shared Function GetEndRowTextBox(f As SheetRenameForm) As TextBox
            Return f.FormulaTextBox
        End Function
        ' Mapping tab: the table's address box.
        Private Shared Function GetRangeLabel(f As SheetRenameForm) As TextBox
            Return f.DataTextBox
        End Function

        Private Shared Function ReadWorkbookCount(books As Excel.Workbooks) As Integer
            Return books.Count
        End Function
        Private Shared Function ReadRangeCount(rng As Excel.Range) As Integer
            Return rng.Count
        End Function
        Private Shared Function ReadKeyCount(keys As Dictionary(Of String, String).KeyCollection) As Integer
            Return keys.Count
        End Function
        Private Shared Function ReadProtectStructure(wb As Excel.Workbook) As Boolean
            Return wb.ProtectStructure
        End Function

        ' The type name of the active sheet's range at the address ("" when it is no address).
        Private Shared Function RangeDZ(address As String) As String
            Try
                Return TypeName(CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet).Range(address))
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ' The index list as single indexes: "1-3,5" gives "1,2,3,5".
        Private Shared Function ExpandIndexList(text As String) As String
            Dim items As New List(Of String)
            For Each part As String In text.Split(","c)
                Dim ends() As String = part.Trim().Split("-"c)
                If ends.Length = 2 AndAlso IsNumeric(ends(0)) AndAlso IsNumeric(ends(1)) Then
                    For k As Integer = CInt(ends(0)) To CInt(ends(1))
                        items.Add(CStr(k))
                    Next
                Else
                    items.Add(part.Trim())
                End If
            Next
            Return String.Join(",", items)
        End Function

        ' The replace tab's other mode (TopCheck ticked): matching that keeps case.
        Private Shared Function ComputeResult(text As String, find As String, replacement As String) As Object
            Return Replace(text, find, replacement, 1, -1, CompareMethod.Binary)
        End Function

        ' Typing an index list picks its option, as a sheet name picks Option5.
        Private Sub SxT()
            If _isInitialized Then Return
            If XHtext.Text = "" Then Return
            Option6.Checked = True
        End Sub

        ' The close button's step.
        Private Shared Sub ProcessItem(f As Form)
            f.Close()
        End Sub
        Private Shared Sub ProcessPair(key As String, value As String)
            ExcelExport.AddinGlobals.SaveSetting(key, value)
        End Sub
        ' Called from the Catch block of a failed open: reports the error.
        Private Shared Sub RunCleanup()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._components = New System.ComponentModel.Container()
            Me.Option1 = New System.Windows.Forms.RadioButton()
            Me.Label16 = New System.Windows.Forms.Label()
            Me.Option6 = New System.Windows.Forms.RadioButton()
            Me.Option5 = New System.Windows.Forms.RadioButton()
            Me.Option4 = New System.Windows.Forms.RadioButton()
            Me.Label17 = New System.Windows.Forms.Label()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.XHtext = New System.Windows.Forms.TextBox()
            Me.SHtext = New System.Windows.Forms.TextBox()
            Me.Label24 = New System.Windows.Forms.Label()
            Me.Label23 = New System.Windows.Forms.Label()
            Me.DataTextBox = New System.Windows.Forms.TextBox()
            Me.Label22 = New System.Windows.Forms.Label()
            Me.FirstOptionRadio = New System.Windows.Forms.RadioButton()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.InputTextBox = New System.Windows.Forms.TextBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.ChoiceRadio = New System.Windows.Forms.RadioButton()
            Me.ThirdOptionRadio = New System.Windows.Forms.RadioButton()
            Me.OutputTextBox = New System.Windows.Forms.TextBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.Label14 = New System.Windows.Forms.Label()
            Me.Label15 = New System.Windows.Forms.Label()
            Me.DataRadio = New System.Windows.Forms.RadioButton()
            Me.ReportRadio = New System.Windows.Forms.RadioButton()
            Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.ValueTextBox = New System.Windows.Forms.TextBox()
            Me.FormulaTextBox = New System.Windows.Forms.TextBox()
            Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.SecondOptionRadio = New System.Windows.Forms.RadioButton()
            Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
            Me.Achk = New System.Windows.Forms.CheckBox()
            Me.ModeRadio = New System.Windows.Forms.RadioButton()
            Me.ExtraRadio = New System.Windows.Forms.RadioButton()
            Me.NameTextBox = New System.Windows.Forms.TextBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
            Me.Option3 = New System.Windows.Forms.RadioButton()
            Me.Option2 = New System.Windows.Forms.RadioButton()
            Me.Command1 = New System.Windows.Forms.Button()
            Me.Command2 = New System.Windows.Forms.Button()
            Me.Check1 = New System.Windows.Forms.CheckBox()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
            Me.ActiveRadio = New System.Windows.Forms.RadioButton()
            Me.ActionRadio = New System.Windows.Forms.RadioButton()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.GroupBox6 = New System.Windows.Forms.GroupBox()
            Me.RadioOnly = New System.Windows.Forms.RadioButton()
            Me.RadioFold = New System.Windows.Forms.RadioButton()
            Me.Radiofiles = New System.Windows.Forms.RadioButton()
            Me.SecondaryCheck = New System.Windows.Forms.CheckBox()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
            Me.FirstNumeric = New System.Windows.Forms.NumericUpDown()
            Me.SecondNumeric = New System.Windows.Forms.NumericUpDown()
            Me.StatusLabel = New System.Windows.Forms.Label()
            Me.OptionCheck = New System.Windows.Forms.CheckBox()
            Me.ThirdNumeric = New System.Windows.Forms.NumericUpDown()
            Me.TabPage1 = New System.Windows.Forms.TabPage()
            Me.Button6 = New System.Windows.Forms.Button()
            Me.TopCheck = New System.Windows.Forms.CheckBox()
            Me._SSTab1_TabPage2.SuspendLayout()
            Me._SSTab1_TabPage4.SuspendLayout()
            Me._SSTab1_TabPage3.SuspendLayout()
            Me._SSTab1_TabPage0.SuspendLayout()
            Me.TabControl1.SuspendLayout()
            Me._SSTab1_TabPage1.SuspendLayout()
            Me.GroupBox1.SuspendLayout()
            Me.GroupBox6.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            Me.TabPage1.SuspendLayout()
            Me.SuspendLayout()
            Me.GroupBox6.Location = New System.Drawing.Point(8, 8)
            Me.GroupBox6.Name = "GroupBox6"
            Me.GroupBox6.Size = New System.Drawing.Size(376, 84)
            Me.Controls.Add(Me.GroupBox6)
            Me.RadioOnly.Location = New System.Drawing.Point(8, 20)
            Me.RadioOnly.Name = "RadioOnly"
            Me.RadioOnly.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox6.Controls.Add(Me.RadioOnly)
            Me.RadioFold.Location = New System.Drawing.Point(188, 20)
            Me.RadioFold.Name = "RadioFold"
            Me.RadioFold.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox6.Controls.Add(Me.RadioFold)
            Me.Radiofiles.Location = New System.Drawing.Point(8, 48)
            Me.Radiofiles.Name = "Radiofiles"
            Me.Radiofiles.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox6.Controls.Add(Me.Radiofiles)
            Me.SecondaryCheck.Location = New System.Drawing.Point(188, 48)
            Me.SecondaryCheck.Name = "SecondaryCheck"
            Me.SecondaryCheck.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox6.Controls.Add(Me.SecondaryCheck)
            Me.GroupBox2.Location = New System.Drawing.Point(8, 97)
            Me.GroupBox2.Name = "GroupBox2"
            Me.GroupBox2.Size = New System.Drawing.Size(376, 196)
            Me.Controls.Add(Me.GroupBox2)
            Me.Option1.Location = New System.Drawing.Point(8, 20)
            Me.Option1.Name = "Option1"
            Me.Option1.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.Option1)
            Me.Option2.Location = New System.Drawing.Point(188, 20)
            Me.Option2.Name = "Option2"
            Me.Option2.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.Option2)
            Me.Option3.Location = New System.Drawing.Point(8, 48)
            Me.Option3.Name = "Option3"
            Me.Option3.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.Option3)
            Me.Option4.Location = New System.Drawing.Point(188, 48)
            Me.Option4.Name = "Option4"
            Me.Option4.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.Option4)
            Me.ThirdNumeric.Location = New System.Drawing.Point(8, 76)
            Me.ThirdNumeric.Name = "ThirdNumeric"
            Me.ThirdNumeric.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.ThirdNumeric)
            Me.Option5.Location = New System.Drawing.Point(188, 76)
            Me.Option5.Name = "Option5"
            Me.Option5.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.Option5)
            Me.SHtext.Location = New System.Drawing.Point(8, 104)
            Me.SHtext.Name = "SHtext"
            Me.SHtext.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.SHtext)
            Me.OptionCheck.Location = New System.Drawing.Point(188, 104)
            Me.OptionCheck.Name = "OptionCheck"
            Me.OptionCheck.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.OptionCheck)
            Me.Option6.Location = New System.Drawing.Point(8, 132)
            Me.Option6.Name = "Option6"
            Me.Option6.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.Option6)
            Me.XHtext.Location = New System.Drawing.Point(188, 132)
            Me.XHtext.Name = "XHtext"
            Me.XHtext.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.XHtext)
            Me.Label16.Location = New System.Drawing.Point(8, 160)
            Me.Label16.Name = "Label16"
            Me.Label16.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.Label16)
            Me.Label17.Location = New System.Drawing.Point(188, 160)
            Me.Label17.Name = "Label17"
            Me.Label17.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.Label17)
            Me.TabControl1.Location = New System.Drawing.Point(8, 298)
            Me.TabControl1.Name = "TabControl1"
            Me.TabControl1.Size = New System.Drawing.Size(564, 159)
            Me.Controls.Add(Me.TabControl1)
            Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
            Me._SSTab1_TabPage0.UseVisualStyleBackColor = True
            Me.TabControl1.Controls.Add(Me._SSTab1_TabPage0)
            Me.Achk.Location = New System.Drawing.Point(8, 8)
            Me.Achk.Name = "Achk"
            Me.Achk.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage0.Controls.Add(Me.Achk)
            Me.NameTextBox.Location = New System.Drawing.Point(188, 8)
            Me.NameTextBox.Name = "NameTextBox"
            Me.NameTextBox.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage0.Controls.Add(Me.NameTextBox)
            Me.Label3.Location = New System.Drawing.Point(368, 8)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage0.Controls.Add(Me.Label3)
            Me.FirstNumeric.Location = New System.Drawing.Point(8, 36)
            Me.FirstNumeric.Name = "FirstNumeric"
            Me.FirstNumeric.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage0.Controls.Add(Me.FirstNumeric)
            Me.ActiveRadio.Location = New System.Drawing.Point(188, 36)
            Me.ActiveRadio.Name = "ActiveRadio"
            Me.ActiveRadio.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage0.Controls.Add(Me.ActiveRadio)
            Me.ActionRadio.Location = New System.Drawing.Point(368, 36)
            Me.ActionRadio.Name = "ActionRadio"
            Me.ActionRadio.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage0.Controls.Add(Me.ActionRadio)
            Me.GroupBox1.Location = New System.Drawing.Point(8, 64)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Size = New System.Drawing.Size(376, 56)
            Me._SSTab1_TabPage0.Controls.Add(Me.GroupBox1)
            Me.ExtraRadio.Location = New System.Drawing.Point(8, 20)
            Me.ExtraRadio.Name = "ExtraRadio"
            Me.ExtraRadio.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox1.Controls.Add(Me.ExtraRadio)
            Me.ModeRadio.Location = New System.Drawing.Point(188, 20)
            Me.ModeRadio.Name = "ModeRadio"
            Me.ModeRadio.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox1.Controls.Add(Me.ModeRadio)
            Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
            Me._SSTab1_TabPage1.UseVisualStyleBackColor = True
            Me.TabControl1.Controls.Add(Me._SSTab1_TabPage1)
            Me.FirstOptionRadio.Location = New System.Drawing.Point(8, 8)
            Me.FirstOptionRadio.Name = "FirstOptionRadio"
            Me.FirstOptionRadio.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage1.Controls.Add(Me.FirstOptionRadio)
            Me.SecondOptionRadio.Location = New System.Drawing.Point(188, 8)
            Me.SecondOptionRadio.Name = "SecondOptionRadio"
            Me.SecondOptionRadio.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage1.Controls.Add(Me.SecondOptionRadio)
            Me.Label8.Location = New System.Drawing.Point(368, 8)
            Me.Label8.Name = "Label8"
            Me.Label8.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage1.Controls.Add(Me.Label8)
            Me.InputTextBox.Location = New System.Drawing.Point(8, 36)
            Me.InputTextBox.Name = "InputTextBox"
            Me.InputTextBox.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage1.Controls.Add(Me.InputTextBox)
            Me.Label4.Location = New System.Drawing.Point(188, 36)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage1.Controls.Add(Me.Label4)
            Me.Label5.Location = New System.Drawing.Point(368, 36)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage1.Controls.Add(Me.Label5)
            Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
            Me._SSTab1_TabPage2.UseVisualStyleBackColor = True
            Me.TabControl1.Controls.Add(Me._SSTab1_TabPage2)
            Me.ChoiceRadio.Location = New System.Drawing.Point(8, 8)
            Me.ChoiceRadio.Name = "ChoiceRadio"
            Me.ChoiceRadio.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage2.Controls.Add(Me.ChoiceRadio)
            Me.ThirdOptionRadio.Location = New System.Drawing.Point(188, 8)
            Me.ThirdOptionRadio.Name = "ThirdOptionRadio"
            Me.ThirdOptionRadio.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage2.Controls.Add(Me.ThirdOptionRadio)
            Me.OutputTextBox.Location = New System.Drawing.Point(368, 8)
            Me.OutputTextBox.Name = "OutputTextBox"
            Me.OutputTextBox.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage2.Controls.Add(Me.OutputTextBox)
            Me.Label6.Location = New System.Drawing.Point(8, 36)
            Me.Label6.Name = "Label6"
            Me.Label6.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage2.Controls.Add(Me.Label6)
            Me.Label7.Location = New System.Drawing.Point(188, 36)
            Me.Label7.Name = "Label7"
            Me.Label7.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage2.Controls.Add(Me.Label7)
            Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
            Me._SSTab1_TabPage3.UseVisualStyleBackColor = True
            Me.TabControl1.Controls.Add(Me._SSTab1_TabPage3)
            Me.DataRadio.Location = New System.Drawing.Point(8, 8)
            Me.DataRadio.Name = "DataRadio"
            Me.DataRadio.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage3.Controls.Add(Me.DataRadio)
            Me.ReportRadio.Location = New System.Drawing.Point(188, 8)
            Me.ReportRadio.Name = "ReportRadio"
            Me.ReportRadio.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage3.Controls.Add(Me.ReportRadio)
            Me.SecondNumeric.Location = New System.Drawing.Point(368, 8)
            Me.SecondNumeric.Name = "SecondNumeric"
            Me.SecondNumeric.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage3.Controls.Add(Me.SecondNumeric)
            Me.Label9.Location = New System.Drawing.Point(8, 36)
            Me.Label9.Name = "Label9"
            Me.Label9.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage3.Controls.Add(Me.Label9)
            Me.Label10.Location = New System.Drawing.Point(188, 36)
            Me.Label10.Name = "Label10"
            Me.Label10.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage3.Controls.Add(Me.Label10)
            Me._SSTab1_TabPage4.Name = "_SSTab1_TabPage4"
            Me._SSTab1_TabPage4.UseVisualStyleBackColor = True
            Me.TabControl1.Controls.Add(Me._SSTab1_TabPage4)
            Me.Label11.Location = New System.Drawing.Point(8, 8)
            Me.Label11.Name = "Label11"
            Me.Label11.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage4.Controls.Add(Me.Label11)
            Me.FormulaTextBox.Location = New System.Drawing.Point(188, 8)
            Me.FormulaTextBox.Name = "FormulaTextBox"
            Me.FormulaTextBox.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage4.Controls.Add(Me.FormulaTextBox)
            Me.Label13.Location = New System.Drawing.Point(368, 8)
            Me.Label13.Name = "Label13"
            Me.Label13.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage4.Controls.Add(Me.Label13)
            Me.ValueTextBox.Location = New System.Drawing.Point(8, 36)
            Me.ValueTextBox.Name = "ValueTextBox"
            Me.ValueTextBox.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage4.Controls.Add(Me.ValueTextBox)
            Me.TopCheck.Location = New System.Drawing.Point(188, 36)
            Me.TopCheck.Name = "TopCheck"
            Me.TopCheck.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage4.Controls.Add(Me.TopCheck)
            Me.Label14.Location = New System.Drawing.Point(368, 36)
            Me.Label14.Name = "Label14"
            Me.Label14.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage4.Controls.Add(Me.Label14)
            Me.Label15.Location = New System.Drawing.Point(8, 64)
            Me.Label15.Name = "Label15"
            Me.Label15.Size = New System.Drawing.Size(170, 23)
            Me._SSTab1_TabPage4.Controls.Add(Me.Label15)
            Me.TabPage1.Name = "TabPage1"
            Me.TabPage1.UseVisualStyleBackColor = True
            Me.TabControl1.Controls.Add(Me.TabPage1)
            Me.Label22.Location = New System.Drawing.Point(8, 8)
            Me.Label22.Name = "Label22"
            Me.Label22.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label22)
            Me.DataTextBox.Location = New System.Drawing.Point(188, 8)
            Me.DataTextBox.Name = "DataTextBox"
            Me.DataTextBox.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.DataTextBox)
            Me.Button6.Location = New System.Drawing.Point(368, 8)
            Me.Button6.Name = "Button6"
            Me.Button6.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Button6)
            Me.Label23.Location = New System.Drawing.Point(8, 36)
            Me.Label23.Name = "Label23"
            Me.Label23.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label23)
            Me.Label24.Location = New System.Drawing.Point(188, 36)
            Me.Label24.Name = "Label24"
            Me.Label24.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label24)
            Me.Check1.Location = New System.Drawing.Point(8, 462)
            Me.Check1.Name = "Check1"
            Me.Check1.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Check1)
            Me.Button1.Location = New System.Drawing.Point(188, 462)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button1)
            Me.Command1.Location = New System.Drawing.Point(368, 462)
            Me.Command1.Name = "Command1"
            Me.Command1.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command1)
            Me.Command2.Location = New System.Drawing.Point(8, 490)
            Me.Command2.Name = "Command2"
            Me.Command2.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command2)
            Me.ProgressBar1.Location = New System.Drawing.Point(188, 490)
            Me.ProgressBar1.Name = "ProgressBar1"
            Me.ProgressBar1.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.ProgressBar1)
            Me.StatusLabel.Location = New System.Drawing.Point(368, 490)
            Me.StatusLabel.Name = "StatusLabel"
            Me.StatusLabel.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.StatusLabel)
            Me.Label1.Location = New System.Drawing.Point(8, 518)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Label1)
            Me.Label2.Location = New System.Drawing.Point(188, 518)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Label2)
            Me.ClientSize = New System.Drawing.Size(580, 554)
            Me.Name = "SheetRenameForm"
            Me.TabPage1.ResumeLayout(False)
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox6.ResumeLayout(False)
            Me.GroupBox1.ResumeLayout(False)
            Me._SSTab1_TabPage1.ResumeLayout(False)
            Me.TabControl1.ResumeLayout(False)
            Me._SSTab1_TabPage0.ResumeLayout(False)
            Me._SSTab1_TabPage3.ResumeLayout(False)
            Me._SSTab1_TabPage4.ResumeLayout(False)
            Me._SSTab1_TabPage2.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub
    End Class
End Namespace
