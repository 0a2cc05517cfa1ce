Imports System.Windows.Forms

' The tests drive one stand-in Excel and WinForms windows: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The ribbon's ZhwyDialog: a bank statement on the active sheet, read with a saved preset, each
' test in a new Excel as AddInTests does.
Public Class StatementImportTests

    <Fact>
    Public Sub ImportReadsEveryStatementRowOfTheActiveSheetWhenThePresetHeadersMatch()
        AddInTests.InNewExcel(AddressOf ImportMatching)
    End Sub
    Private Shared Sub ImportMatching()
        Dim ws = AddInTests.StartExcel()
        ws.Range("A1").Value = "Date" : ws.Range("B1").Value = "Memo" : ws.Range("C1").Value = "Amount"
        ws.Range("A2").Value = "20240105" : ws.Range("B2").Value = "rent" : ws.Range("C2").Value = 100
        ws.Range("A3").Value = "2024-01-06" : ws.Range("B3").Value = "fee" : ws.Range("C3").Value = -30
        ws.Range("A4").Value = "" : ws.Range("B4").Value = "none" : ws.Range("C4").Value = 0

        ' Message boxes (the hidden settings key at Load, the hidden result address) are closed as a user would.
        Dim closer As New Timer With {.Interval = 200}
        Dim form As New EXCEL必备工具箱.ZhwyDialog
        AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(o) o IsNot form).ToList().ForEach(Sub(o) o.Close())
        closer.Start()
        form.Show()
        ' A preset as the preset editor stores it: header row, date, summary, mode 1 (one signed amount column), amount.
        Dim S = ResourceStrings.StringTable.GetString(117564), C = ResourceStrings.StringTable.GetString(117572)
        form.SettingValues("bank") = "1" & S & "A" & C & "Date" & S & "B" & C & "Memo" & S & "1" & S & C & S & "C" & C & "Amount" & S & C
        form.ComYH.Text = "bank"
        form.Button1.PerformClick()
        closer.Stop()

        Assert.Equal(3, form.ProgressBar1.Value)
        Assert.Equal(2, ws.Application.Workbooks.Count)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ImportStopsWhenTheSheetHeaderDiffersFromThePreset()
        AddInTests.InNewExcel(AddressOf ImportDiffering)
    End Sub
    Private Shared Sub ImportDiffering()
        Dim ws = AddInTests.StartExcel()
        ws.Range("A1").Value = "When" : ws.Range("B1").Value = "Memo" : ws.Range("C1").Value = "Amount"
        ws.Range("A2").Value = "20240105" : ws.Range("B2").Value = "rent" : ws.Range("C2").Value = 100

        Dim closer As New Timer With {.Interval = 200}
        Dim form As New EXCEL必备工具箱.ZhwyDialog
        AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(o) o IsNot form).ToList().ForEach(Sub(o) o.Close())
        closer.Start()
        form.Show()
        Dim S = ResourceStrings.StringTable.GetString(117564), C = ResourceStrings.StringTable.GetString(117572)
        form.SettingValues("bank") = "1" & S & "A" & C & "Date" & S & "B" & C & "Memo" & S & "1" & S & C & S & "C" & C & "Amount" & S & C
        form.ComYH.Text = "bank"
        form.Button1.PerformClick()
        closer.Stop()

        Assert.Equal(0, form.ProgressBar1.Value)
        Assert.Equal(1, ws.Application.Workbooks.Count)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ClosingThePresetEditorBringsTheImportWindowBack()
        AddInTests.InNewExcel(AddressOf CloseEditor)
    End Sub
    Private Shared Sub CloseEditor()
        AddInTests.StartExcel()
        Dim form As New EXCEL必备工具箱.ZhwyDialog
        FormDialogs.ClosingModals(AddressOf form.Show)
        ' A click on the link opens the preset editor and hides the import window.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.LinkLabel1, {New LinkLabelLinkClickedEventArgs(Nothing)})
        form.OwnedForms.Single().Close()
        Assert.True(form.Visible)
        form.Dispose()
    End Sub
End Class
