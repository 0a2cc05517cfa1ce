' Obfuscator proxies: each slot stands for one plain member access, and the class's methods run the slot
' they are handed, so `X.Bind(target, value, X.Slot)` does what `target.Member = value` did.

' Boolean properties of controls and forms, and ResumeLayout(performLayout).
Friend NotInheritable Class BooleanSetter

    Friend Shared ReadOnly AutoSize As Action(Of Object, Object) = Sub(t, v) t.AutoSize = v
    Friend Shared ReadOnly FormattingEnabled As Action(Of Object, Object) = Sub(t, v) t.FormattingEnabled = v
    Friend Shared ReadOnly ResumeLayout As Action(Of Object, Object) = Sub(t, v) t.ResumeLayout(v)
    Friend Shared ReadOnly MaximizeBox As Action(Of Object, Object) = Sub(t, v) t.MaximizeBox = v
    Friend Shared ReadOnly MinimizeBox As Action(Of Object, Object) = Sub(t, v) t.MinimizeBox = v
    Friend Shared ReadOnly UseVisualStyleBackColor As Action(Of Object, Object) = Sub(t, v) t.UseVisualStyleBackColor = v
    Friend Shared ReadOnly TabStop As Action(Of Object, Object) = Sub(t, v) t.TabStop = v
    Friend Shared ReadOnly Checked As Action(Of Object, Object) = Sub(t, v) t.Checked = v
    Friend Shared ReadOnly Enabled As Action(Of Object, Object) = Sub(t, v) t.Enabled = v
    Friend Shared ReadOnly Visible As Action(Of Object, Object) = Sub(t, v) t.Visible = v
    Friend Shared ReadOnly TopMost As Action(Of Object, Object) = Sub(t, v) t.TopMost = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub

    Friend Shared Sub Apply(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub

    Friend Shared Sub ApplyFormState(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Colours of controls.
Friend NotInheritable Class ColourSetter

    Friend Shared ReadOnly ForeColor As Action(Of Object, Object) = Sub(t, v) t.ForeColor = v
    Friend Shared ReadOnly BackColor As Action(Of Object, Object) = Sub(t, v) t.BackColor = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Margin and padding.
Friend NotInheritable Class PaddingSetter

    Friend Shared ReadOnly Margin As Action(Of Object, Object) = Sub(t, v) t.Margin = v
    Friend Shared ReadOnly Padding As Action(Of Object, Object) = Sub(t, v) t.Padding = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Numeric properties of controls: tab order, list indexes and counts, the range and value of numeric boxes and progress bars.
Friend NotInheritable Class NumberSetter

    Friend Shared ReadOnly TabIndex As Action(Of Object, Object) = Sub(t, v) t.TabIndex = v
    Friend Shared ReadOnly SelectedIndex As Action(Of Object, Object) = Sub(t, v) t.SelectedIndex = v
    Friend Shared ReadOnly MaxDropDownItems As Action(Of Object, Object) = Sub(t, v) t.MaxDropDownItems = v
    Friend Shared ReadOnly Value As Action(Of Object, Object) = Sub(t, v) t.Value = v
    Friend Shared ReadOnly Maximum As Action(Of Object, Object) = Sub(t, v) t.Maximum = v
    Friend Shared ReadOnly Minimum As Action(Of Object, Object) = Sub(t, v) t.Minimum = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Location.
Friend NotInheritable Class LocationSetter

    Friend Shared ReadOnly Location As Action(Of Object, Object) = Sub(t, v) t.Location = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Size.
Friend NotInheritable Class SizeSetter

    Friend Shared ReadOnly Size As Action(Of Object, Object) = Sub(t, v) t.Size = v
    Friend Shared ReadOnly ClientSize As Action(Of Object, Object) = Sub(t, v) t.ClientSize = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Name and Text.
Friend NotInheritable Class NameTextSetter

    Friend Shared ReadOnly Name As Action(Of Object, Object) = Sub(t, v) t.Name = v
    Friend Shared ReadOnly Text As Action(Of Object, Object) = Sub(t, v) t.Text = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Cursor.
Friend NotInheritable Class CursorSetter

    Friend Shared ReadOnly Cursor As Action(Of Object, Object) = Sub(t, v) t.Cursor = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub

    Friend Shared Sub InvokeSlot(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' RightToLeft.
Friend NotInheritable Class RightToLeftSetter

    Friend Shared ReadOnly RightToLeft As Action(Of Object, Object) = Sub(t, v) t.RightToLeft = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Font.
Friend NotInheritable Class FontSetter

    Friend Shared ReadOnly Font As Action(Of Object, Object) = Sub(t, v) t.Font = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' DropDownStyle.
Friend NotInheritable Class DropDownStyleSetter

    Friend Shared ReadOnly DropDownStyle As Action(Of Object, Object) = Sub(t, v) t.DropDownStyle = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' DialogResult.
Friend NotInheritable Class DialogResultSetter

    Friend Shared ReadOnly DialogResult As Action(Of Object, Object) = Sub(t, v) t.DialogResult = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' TextAlign.
Friend NotInheritable Class TextAlignSetter

    Friend Shared ReadOnly TextAlign As Action(Of Object, Object) = Sub(t, v) t.TextAlign = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' StartPosition.
Friend NotInheritable Class StartPositionSetter

    Friend Shared ReadOnly StartPosition As Action(Of Object, Object) = Sub(t, v) t.StartPosition = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' AutoScaleDimensions and AutoScaleMode.
Friend NotInheritable Class AutoScaleSetter

    Friend Shared ReadOnly AutoScaleDimensions As Action(Of Object, Object) = Sub(t, v) t.AutoScaleDimensions = v
    Friend Shared ReadOnly AutoScaleMode As Action(Of Object, Object) = Sub(t, v) t.AutoScaleMode = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' BackgroundImage.
Friend NotInheritable Class BackgroundImageSetter

    Friend Shared ReadOnly BackgroundImage As Action(Of Object, Object) = Sub(t, v) t.BackgroundImage = v

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Font, icon and owner of a form.
Friend NotInheritable Class FormPropertySetter

    Friend Shared ReadOnly Font As Action(Of Object, Object) = Sub(t, v) t.Font = v
    Friend Shared ReadOnly Icon As Action(Of Object, Object) = Sub(t, v) t.Icon = v
    Friend Shared ReadOnly Owner As Action(Of Object, Object) = Sub(t, v) t.Owner = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub

    Friend Shared Sub InvokeSlot(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Properties of dialogs and web requests; a folder created through a file system object.
Friend NotInheritable Class DialogRequestSetter

    Friend Shared ReadOnly CreateDirectory As Action(Of Object, Object) = Sub(t, v) t.CreateDirectory(v)
    Friend Shared ReadOnly InitialDirectory As Action(Of Object, Object) = Sub(t, v) t.InitialDirectory = v
    Friend Shared ReadOnly Title As Action(Of Object, Object) = Sub(t, v) t.Title = v
    Friend Shared ReadOnly Filter As Action(Of Object, Object) = Sub(t, v) t.Filter = v
    Friend Shared ReadOnly ContentType As Action(Of Object, Object) = Sub(t, v) t.ContentType = v
    Friend Shared ReadOnly Accept As Action(Of Object, Object) = Sub(t, v) t.Accept = v
    Friend Shared ReadOnly Referer As Action(Of Object, Object) = Sub(t, v) t.Referer = v
    Friend Shared ReadOnly Method As Action(Of Object, Object) = Sub(t, v) t.Method = v
    Friend Shared ReadOnly UserAgent As Action(Of Object, Object) = Sub(t, v) t.UserAgent = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Adding a control to a control collection or a form.
Friend NotInheritable Class ControlsAdder

    Friend Shared ReadOnly AddControl As Action(Of Object, Object) = Sub(t, v) t.Add(v)
    Friend Shared ReadOnly AddToControls As Action(Of Object, Object) = Sub(t, v) t.Controls.Add(v)

    Friend Shared Sub Add(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Adding items to a list.
Friend NotInheritable Class ListItemAdder

    Friend Shared ReadOnly AddRange As Action(Of Object, Object) = Sub(t, v) t.AddRange(v)
    Friend Shared ReadOnly Add As Action(Of Object, Object) = Sub(t, v) t.Add(v)

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub

    Friend Shared Sub AddItem(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class
