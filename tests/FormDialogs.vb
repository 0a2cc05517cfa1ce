Imports System.Windows.Forms

' Helper of the form tests: presses a form's button while closing, as a user would, every other window
' the job opens (message boxes, pickers) with Cancel; returns their titles.
Module FormDialogs
    Function Press(f As Form, button As Button) As List(Of String)
        Dim titles As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each o As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If o IsNot f Then
                                       titles.Add(o.Text)
                                       o.DialogResult = DialogResult.Cancel
                                       o.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        If Not f.Visible Then f.Show()
        button.PerformClick()
        t.Stop()
        Return titles
    End Function

    ' Runs action while closing, as a user would with Cancel, each modal window it opens (message boxes,
    ' dialogs), and only those, the one on top first; returns their titles in the order they were closed.
    Function ClosingModals(action As Action) As List(Of String)
        Dim titles As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim o = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                               If o IsNot Nothing Then
                                   titles.Add(o.Text)
                                   o.DialogResult = DialogResult.Cancel
                                   o.Close()
                               End If
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return titles
    End Function
End Module
