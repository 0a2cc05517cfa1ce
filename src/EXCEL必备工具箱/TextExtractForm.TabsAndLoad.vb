Imports ExcelExport
Imports ResourceStrings

Namespace EXCEL必备工具箱
    Partial Public Class TextExtractForm
        Inherits System.Windows.Forms.Form

        Private Sub DrawTabItem(sender As Object, e As DrawItemEventArgs)
            AddinGlobals.DrawTabHeader(Me, TabControl1, e)
        End Sub

        Private Sub OnFormLoad2(sender As Object, e As EventArgs)
            Dim strColor As String
            Dim str As String
            ' Any exception in this block, such as CInt overflowing on a large stored colour
            ' number, skips all the remaining restores.
            Try
                Me.Icon = AddinGlobals.GetFormIcon(Me)

                strColor = AddinGlobals.ReadSetting(StringTable.GetString(446904))
                If strColor <> "" Then
                    ' The setting holds one packed ARGB integer. For example, -16776961 is
                    ' &HFF0000FF, which is opaque blue.
                    ColorPreviewBox.BackColor = Color.FromArgb(CInt(Val(strColor)))
                    Lbl_SL.ForeColor = ColorPreviewBox.BackColor
                End If

                ' Val returns 0 for empty or non-numeric text, so a missing setting opens the
                ' first tab.
                TabControl1.SelectedIndex = CInt(Val(AddinGlobals.ReadSetting(StringTable.GetString(446940))))
                R2_com.SelectedIndex = 0
                LB_R1_SX.SelectedIndex = 0
                LB_Com21.SelectedIndex = 0
                ComboBox22.SelectedIndex = 0
                LB_Com31.SelectedIndex = 0
                LB_Com32.SelectedIndex = 0
                DC_R2_com.SelectedIndex = 0
                DC_R3_com.SelectedIndex = 0
                ZZ_CYcom.SelectedIndex = 0
                ZZ_comYS.SelectedIndex = 0

                str = ""
                ' An empty setting keeps the text the designer gave this box.
                str = AddinGlobals.ReadSetting(StringTable.GetString(446964))
                If str <> "" Then
                    DZ_T1.Text = str
                End If

                str = AddinGlobals.ReadSetting(StringTable.GetString(447002))
                If str <> "" Then
                    DelimiterText2.Text = str
                End If

                str = AddinGlobals.ReadSetting(StringTable.GetString(447040))
                If str <> "" Then
                    DelimiterText3.Text = str
                End If

                str = AddinGlobals.ReadSetting(StringTable.GetString(447078))
                If str <> "" Then
                    DelimiterText4.Text = str
                End If

                str = AddinGlobals.ReadSetting(StringTable.GetString(447116))
                If str <> "" Then
                    DZ_T5.Text = str
                End If

                str = AddinGlobals.ReadSetting(StringTable.GetString(447154))
                If str <> "" Then
                    DZ_T6.Text = str
                End If

                str = AddinGlobals.ReadSetting(StringTable.GetString(447192))
                If str <> "" Then
                    DZ_Com1.Text = str
                End If

                str = AddinGlobals.ReadSetting(StringTable.GetString(447234))
                ' A setting that was never saved reads as empty and means checked. Any stored text
                ' at all unchecks the box.
                If str = "" Then
                    chk_closeForm.Checked = True
                Else
                    chk_closeForm.Checked = False
                End If

                ' ShowPageMessage saves the tab index whenever this flag is False, and nothing
                ' here sets it to True.
                _isInitialized = False
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try

        End Sub

        Private Sub ShowPageMessage(sender As Object, e As EventArgs)
            If Not _isInitialized Then
                ' This is stored with CStr and read back with Val on load.
                AddinGlobals.SaveSetting(StringTable.GetString(446940), CStr(TabControl1.SelectedIndex))
            End If
        End Sub

        Private Sub OnTabMouseDown(sender As Object, e As MouseEventArgs)
            Try
                '获取鼠标点击时候位置
                Dim position As Point = New Point(e.X, e.Y)
                '根据按下的坐标选定选项卡
                For i = 0 To Me.TabControl1.TabCount - 1
                    Dim myTabRect As Rectangle = Me.TabControl1.GetTabRect(i)
                    If myTabRect.Contains(position) Then
                        Me.TabControl1.SelectedIndex = i
                    End If
                Next
            Catch ex As Exception
            End Try
        End Sub

        Private Sub OnHelpClick(sender As Object, e As EventArgs)
            Me.Close()
        End Sub
    End Class
End Namespace
