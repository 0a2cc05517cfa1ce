' Obfuscator proxies: each slot stands for one plain member access, and the class's methods run the slot
' they are handed, so `X.Bind(target, value, X.Slot)` does what `target.Member = value` did.

' Boolean properties of controls and forms.
Friend NotInheritable Class ControlEnabler

    Friend Shared ReadOnly Instance03 As Action(Of Object, Object) = Sub(t, v) t.AutoSize = v
    Friend Shared ReadOnly Instance04 As Action(Of Object, Object) = Sub(t, v) t.AutoSize = v
    Friend Shared ReadOnly Instance05 As Action(Of Object, Object) = Sub(t, v) t.FormattingEnabled = v
    Friend Shared ReadOnly Instance06 As Action(Of Object, Object) = Sub(t, v) t.ResumeLayout(v)
    Friend Shared ReadOnly Instance08 As Action(Of Object, Object) = Sub(t, v) t.MaximizeBox = v
    Friend Shared ReadOnly Instance09 As Action(Of Object, Object) = Sub(t, v) t.MinimizeBox = v
    Friend Shared ReadOnly Instance10 As Action(Of Object, Object) = Sub(t, v) t.UseVisualStyleBackColor = v
    Friend Shared ReadOnly Instance11 As Action(Of Object, Object) = Sub(t, v) t.TabStop = v
    Friend Shared ReadOnly Instance12 As Action(Of Object, Object) = Sub(t, v) t.AutoSize = v
    Friend Shared ReadOnly Instance13 As Action(Of Object, Object) = Sub(t, v) t.TabStop = v
    Friend Shared ReadOnly Instance14 As Action(Of Object, Object) = Sub(t, v) t.Checked = v
    Friend Shared ReadOnly Instance15 As Action(Of Object, Object) = Sub(t, v) t.ResumeLayout(v)
    Friend Shared ReadOnly Instance16 As Action(Of Object, Object) = Sub(t, v) t.Enabled = v
    Friend Shared ReadOnly Instance17 As Action(Of Object, Object) = Sub(t, v) t.Checked = v
    Friend Shared ReadOnly Instance20 As Action(Of Object, Object) = Sub(t, v) t.Visible = v
    Friend Shared ReadOnly EnabledFlag As Action(Of Object, Object) = Sub(t, v) t.Enabled = v
    Friend Shared ReadOnly PrimaryAccessor As Action(Of Object, Object) = Sub(t, v) t.Enabled = v
    Friend Shared ReadOnly SecondaryAccessor As Action(Of Object, Object) = Sub(t, v) t.Checked = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub

    Friend Shared Sub Apply(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Boolean properties of controls.
Friend NotInheritable Class StaticHolder672

    Friend Shared ReadOnly Instance14 As Action(Of Object, Object) = Sub(t, v) t.Checked = v
    Friend Shared ReadOnly Instance16 As Action(Of Object, Object) = Sub(t, v) t.Enabled = v
    Friend Shared ReadOnly Instance17 As Action(Of Object, Object) = Sub(t, v) t.Checked = v
    Friend Shared ReadOnly Instance20 As Action(Of Object, Object) = Sub(t, v) t.Visible = v
    Friend Shared ReadOnly EnabledFlag As Action(Of Object, Object) = Sub(t, v) t.Enabled = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Colours of controls.
Friend NotInheritable Class ResourceTextSetter

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.ForeColor = v
    Friend Shared ReadOnly Instance04 As Action(Of Object, Object) = Sub(t, v) t.BackColor = v
    Friend Shared ReadOnly Instance05 As Action(Of Object, Object) = Sub(t, v) t.BackColor = v
    Friend Shared ReadOnly Instance06 As Action(Of Object, Object) = Sub(t, v) t.BackColor = v
    Friend Shared ReadOnly Instance07 As Action(Of Object, Object) = Sub(t, v) t.ForeColor = v
    Friend Shared ReadOnly Instance08 As Action(Of Object, Object) = Sub(t, v) t.BackColor = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Margin and padding.
Friend NotInheritable Class PaddingSetter

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.Margin = v
    Friend Shared ReadOnly Instance02 As Action(Of Object, Object) = Sub(t, v) t.Margin = v
    Friend Shared ReadOnly Instance03 As Action(Of Object, Object) = Sub(t, v) t.Padding = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Integer properties of controls.
Friend NotInheritable Class IntPropertySetter

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.TabIndex = v
    Friend Shared ReadOnly Instance07 As Action(Of Object, Object) = Sub(t, v) t.TabIndex = v
    Friend Shared ReadOnly Instance09 As Action(Of Object, Object) = Sub(t, v) t.SelectedIndex = v
    Friend Shared ReadOnly Instance12 As Action(Of Object, Object) = Sub(t, v) t.MaxDropDownItems = v
    Friend Shared ReadOnly Instance13 As Action(Of Object, Object) = Sub(t, v) t.TabIndex = v
    Friend Shared ReadOnly IndexTarget As Action(Of Object, Object) = Sub(t, v) t.SelectedIndex = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Integer properties of controls.
Friend NotInheritable Class StaticHolder992

    Friend Shared ReadOnly Instance03 As Action(Of Object, Object) = Sub(t, v) t.SelectedIndex = v
    Friend Shared ReadOnly Instance09 As Action(Of Object, Object) = Sub(t, v) t.SelectedIndex = v
    Friend Shared ReadOnly Instance10 As Action(Of Object, Object) = Sub(t, v) t.Value = v
    Friend Shared ReadOnly Instance11 As Action(Of Object, Object) = Sub(t, v) t.Maximum = v
    Friend Shared ReadOnly Instance12 As Action(Of Object, Object) = Sub(t, v) t.MaxDropDownItems = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' The value of a numeric box.
Friend NotInheritable Class StaticHolder113

    Friend Shared ReadOnly Slot3 As Action(Of Object, Object) = Sub(t, v) t.Value = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' The range and value of a numeric box.
Friend NotInheritable Class NumericValueSetter

    Friend Shared ReadOnly Slot1 As Action(Of Object, Object) = Sub(t, v) t.Maximum = v
    Friend Shared ReadOnly Slot2 As Action(Of Object, Object) = Sub(t, v) t.Minimum = v
    Friend Shared ReadOnly Slot3 As Action(Of Object, Object) = Sub(t, v) t.Value = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Location.
Friend NotInheritable Class LocationSetter

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.Location = v
    Friend Shared ReadOnly Instance02 As Action(Of Object, Object) = Sub(t, v) t.Location = v
    Friend Shared ReadOnly Instance03 As Action(Of Object, Object) = Sub(t, v) t.Location = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Size.
Friend NotInheritable Class SizeSetter

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.Size = v
    Friend Shared ReadOnly Instance02 As Action(Of Object, Object) = Sub(t, v) t.ClientSize = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Name and Text.
Friend NotInheritable Class ItemsAdder

    Friend Shared ReadOnly NewButton As Action(Of Object, Object) = Sub(t, v) t.Name = v
    Friend Shared ReadOnly ReadButton As Action(Of Object, Object) = Sub(t, v) t.Name = v
    Friend Shared ReadOnly CopyButton As Action(Of Object, Object) = Sub(t, v) t.Text = v
    Friend Shared ReadOnly RedoButton As Action(Of Object, Object) = Sub(t, v) t.Text = v
    Friend Shared ReadOnly CutButton As Action(Of Object, Object) = Sub(t, v) t.Text = v
    Friend Shared ReadOnly PasteButton As Action(Of Object, Object) = Sub(t, v) t.Text = v
    Friend Shared ReadOnly ReplaceButton As Action(Of Object, Object) = Sub(t, v) t.Text = v
    Friend Shared ReadOnly OpenButton As Action(Of Object, Object) = Sub(t, v) t.Text = v
    Friend Shared ReadOnly SaveButton As Action(Of Object, Object) = Sub(t, v) t.Text = v
    Friend Shared ReadOnly UndoButton As Action(Of Object, Object) = Sub(t, v) t.Text = v
    Friend Shared ReadOnly TextTarget As Action(Of Object, Object) = Sub(t, v) t.Text = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Text.
Friend NotInheritable Class TextSetter

    Friend Shared ReadOnly PasteButton As Action(Of Object, Object) = Sub(t, v) t.Text = v
    Friend Shared ReadOnly CopyButton As Action(Of Object, Object) = Sub(t, v) t.Text = v
    Friend Shared ReadOnly RedoButton As Action(Of Object, Object) = Sub(t, v) t.Text = v
    Friend Shared ReadOnly Slot As Action(Of Object, Object) = Sub(t, v) t.Text = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' The caption of a form.
Friend NotInheritable Class SharedHolder94

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.Text = v
    Friend Shared ReadOnly Instance03 As Action(Of Object, Object) = Sub(t, v) t.Text = v

    Friend Shared Sub InsertItem(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Cursor.
Friend NotInheritable Class ItemTextSetter

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.Cursor = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Cursor.
Friend NotInheritable Class StaticHolder212

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.Cursor = v

    Friend Shared Sub InvokeSlot(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' RightToLeft.
Friend NotInheritable Class RightToLeftSetter

    Friend Shared ReadOnly Slot1 As Action(Of Object, Object) = Sub(t, v) t.RightToLeft = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Font.
Friend NotInheritable Class FontSetter

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.Font = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' DropDownStyle.
Friend NotInheritable Class DropDownStyleSetter

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.DropDownStyle = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' DialogResult.
Friend NotInheritable Class DialogResultSetter

    Friend Shared ReadOnly FadeEffect As Action(Of Object, Object) = Sub(t, v) t.DialogResult = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' TextAlign.
Friend NotInheritable Class AlignmentSetter

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.TextAlign = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' StartPosition.
Friend NotInheritable Class StartPositionSetter

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.StartPosition = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' AutoScaleDimensions.
Friend NotInheritable Class AutoScaleSetter

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.AutoScaleDimensions = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' AutoScaleMode.
Friend NotInheritable Class AutoScaleModeSetter

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.AutoScaleMode = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' BackColor.
Friend NotInheritable Class SharedHolder21

    Friend Shared ReadOnly Instance04 As Action(Of Object, Object) = Sub(t, v) t.BackColor = v

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' BackgroundImage.
Friend NotInheritable Class SharedHolder077

    Friend Shared ReadOnly Instance04 As Action(Of Object, Object) = Sub(t, v) t.BackgroundImage = v

    Friend Shared Sub Invoke(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' TopMost of a form, Enabled of a control.
Friend NotInheritable Class CheckedSetter

    Friend Shared ReadOnly FormState As Action(Of Object, Object) = Sub(t, v) t.TopMost = v
    Friend Shared ReadOnly StateTarget As Action(Of Object, Object) = Sub(t, v) t.TopMost = v
    Friend Shared ReadOnly StateSlot As Action(Of Object, Object) = Sub(t, v) t.TopMost = v
    Friend Shared ReadOnly FormStateTarget As Action(Of Object, Object) = Sub(t, v) t.TopMost = v
    Friend Shared ReadOnly TopMostSetter As Action(Of Object, Object) = Sub(t, v) t.TopMost = v
    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.Enabled = v
    Friend Shared ReadOnly Instance03 As Action(Of Object, Object) = Sub(t, v) t.Enabled = v

    Friend Shared Sub ApplyFormState(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Font, icon and owner of a form.
Friend NotInheritable Class ControlBinder

    Friend Shared ReadOnly FormSetter As Action(Of Object, Object) = Sub(t, v) t.Font = v
    Friend Shared ReadOnly FormTarget As Action(Of Object, Object) = Sub(t, v) t.Icon = v
    Friend Shared ReadOnly Target As Action(Of Object, Object) = Sub(t, v) t.Owner = v
    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.Icon = v

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Icon and owner of a form.
Friend NotInheritable Class EventBinder2

    Friend Shared ReadOnly FormTarget As Action(Of Object, Object) = Sub(t, v) t.Icon = v
    Friend Shared ReadOnly Slot As Action(Of Object, Object) = Sub(t, v) t.Icon = v
    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.Icon = v
    Friend Shared ReadOnly OwnerSetter As Action(Of Object, Object) = Sub(t, v) t.Owner = v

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
Friend NotInheritable Class SharedHolder087

    Friend Shared ReadOnly Instance04 As Action(Of Object, Object) = Sub(t, v) t.CreateDirectory(v)
    Friend Shared ReadOnly Instance05 As Action(Of Object, Object) = Sub(t, v) t.InitialDirectory = v
    Friend Shared ReadOnly Instance06 As Action(Of Object, Object) = Sub(t, v) t.Title = v
    Friend Shared ReadOnly Instance07 As Action(Of Object, Object) = Sub(t, v) t.Filter = v
    Friend Shared ReadOnly Instance09 As Action(Of Object, Object) = Sub(t, v) t.ContentType = v
    Friend Shared ReadOnly Instance10 As Action(Of Object, Object) = Sub(t, v) t.Accept = v
    Friend Shared ReadOnly Instance11 As Action(Of Object, Object) = Sub(t, v) t.Referer = v
    Friend Shared ReadOnly Instance12 As Action(Of Object, Object) = Sub(t, v) t.Method = v
    Friend Shared ReadOnly Instance13 As Action(Of Object, Object) = Sub(t, v) t.UserAgent = v

    Friend Shared Sub ShowMessage(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Adding a control to a control collection or a form.
Friend NotInheritable Class ControlsAdder

    Friend Shared ReadOnly Instance01 As Action(Of Object, Object) = Sub(t, v) t.Add(v)
    Friend Shared ReadOnly Slot2 As Action(Of Object, Object) = Sub(t, v) t.Controls.Add(v)

    Friend Shared Sub Add(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class

' Adding items to a list.
Friend NotInheritable Class SharedHolder68

    Friend Shared ReadOnly Instance02 As Action(Of Object, Object) = Sub(t, v) t.AddRange(v)

    Friend Shared Sub Bind(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class
