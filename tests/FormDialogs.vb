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
End Module
