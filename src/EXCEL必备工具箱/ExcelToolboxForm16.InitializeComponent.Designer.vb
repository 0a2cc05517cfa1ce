Namespace EXCEL必备工具箱
Partial Class ExcelToolboxForm16
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToRow = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumRow = New System.Windows.Forms.NumericUpDown()
        Me.ToCol = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumCol = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.HLblankANDerror = New System.Windows.Forms.RadioButton()
        Me.HLerror = New System.Windows.Forms.RadioButton()
        Me.HLblank = New System.Windows.Forms.RadioButton()
        Me.HLnone = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ByCol = New System.Windows.Forms.RadioButton()
        Me.ByRow = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumCol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 451)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(163, 55)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(251, 451)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(163, 55)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(461, 451)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(163, 55)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(681, 451)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(163, 55)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ToRow)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.NumRow)
        Me.GroupBox1.Controls.Add(Me.ToCol)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.NumCol)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 136)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(832, 162)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'ToRow
        '
        Me.ToRow.AutoSize = True
        Me.ToRow.Location = New System.Drawing.Point(27, 104)
        Me.ToRow.Name = "ToRow"
        Me.ToRow.Size = New System.Drawing.Size(281, 28)
        Me.ToRow.TabIndex = 13
        Me.ToRow.Text = "RadioButton3RR R2C1-R10000C1"
        Me.ToRow.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(567, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 24)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Label3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(499, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 24)
        Me.Label5.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(499, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 24)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Label3"
        '
        'NumRow
        '
        Me.NumRow.Location = New System.Drawing.Point(373, 102)
        Me.NumRow.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumRow.Name = "NumRow"
        Me.NumRow.Size = New System.Drawing.Size(120, 35)
        Me.NumRow.TabIndex = 10
        Me.NumRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumRow.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ToCol
        '
        Me.ToCol.AutoSize = True
        Me.ToCol.Checked = True
        Me.ToCol.Location = New System.Drawing.Point(27, 52)
        Me.ToCol.Name = "ToCol"
        Me.ToCol.Size = New System.Drawing.Size(281, 28)
        Me.ToCol.TabIndex = 7
        Me.ToCol.TabStop = True
        Me.ToCol.Text = "RadioButton4CC R4C1-R4C5549"
        Me.ToCol.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(567, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Label2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(499, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 24)
        Me.Label4.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(499, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Label1"
        '
        'NumCol
        '
        Me.NumCol.Location = New System.Drawing.Point(373, 50)
        Me.NumCol.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumCol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumCol.Name = "NumCol"
        Me.NumCol.Size = New System.Drawing.Size(120, 35)
        Me.NumCol.TabIndex = 1
        Me.NumCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumCol.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.HLblankANDerror)
        Me.GroupBox2.Controls.Add(Me.HLerror)
        Me.GroupBox2.Controls.Add(Me.HLblank)
        Me.GroupBox2.Controls.Add(Me.HLnone)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 319)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(832, 106)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "选择范围"
        '
        'HLblankANDerror
        '
        Me.HLblankANDerror.AutoSize = True
        Me.HLblankANDerror.Location = New System.Drawing.Point(587, 50)
        Me.HLblankANDerror.Name = "HLblankANDerror"
        Me.HLblankANDerror.Size = New System.Drawing.Size(233, 28)
        Me.HLblankANDerror.TabIndex = 3
        Me.HLblankANDerror.Text = "RadioButton4HH E19"
        Me.HLblankANDerror.UseVisualStyleBackColor = True
        '
        'HLerror
        '
        Me.HLerror.AutoSize = True
        Me.HLerror.Location = New System.Drawing.Point(372, 50)
        Me.HLerror.Name = "HLerror"
        Me.HLerror.Size = New System.Drawing.Size(161, 28)
        Me.HLerror.TabIndex = 2
        Me.HLerror.Text = "RadioButton2"
        Me.HLerror.UseVisualStyleBackColor = True
        '
        'HLblank
        '
        Me.HLblank.AutoSize = True
        Me.HLblank.Location = New System.Drawing.Point(192, 50)
        Me.HLblank.Name = "HLblank"
        Me.HLblank.Size = New System.Drawing.Size(137, 28)
        Me.HLblank.TabIndex = 1
        Me.HLblank.Text = "RadioButton1"
        Me.HLblank.UseVisualStyleBackColor = True
        '
        'HLnone
        '
        Me.HLnone.AutoSize = True
        Me.HLnone.Checked = True
        Me.HLnone.Location = New System.Drawing.Point(21, 50)
        Me.HLnone.Name = "HLnone"
        Me.HLnone.Size = New System.Drawing.Size(137, 28)
        Me.HLnone.TabIndex = 0
        Me.HLnone.TabStop = True
        Me.HLnone.Text = "RadioButton1"
        Me.HLnone.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ByCol)
        Me.GroupBox3.Controls.Add(Me.ByRow)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(832, 96)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'ByCol
        '
        Me.ByCol.AutoSize = True
        Me.ByCol.Location = New System.Drawing.Point(373, 44)
        Me.ByCol.Name = "ByCol"
        Me.ByCol.Size = New System.Drawing.Size(137, 28)
        Me.ByCol.TabIndex = 7
        Me.ByCol.Text = "RadioButton2"
        Me.ByCol.UseVisualStyleBackColor = True
        '
        'ByRow
        '
        Me.ByRow.AutoSize = True
        Me.ByRow.Checked = True
        Me.ByRow.Location = New System.Drawing.Point(27, 44)
        Me.ByRow.Name = "ByRow"
        Me.ByRow.Size = New System.Drawing.Size(137, 28)
        Me.ByRow.TabIndex = 1
        Me.ByRow.TabStop = True
        Me.ByRow.Text = "RadioButton3"
        Me.ByRow.UseVisualStyleBackColor = True
        '
        'ExcelToolboxForm16
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 528)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Icon = My.Resources.AppIcon
        Me.MaximizeBox = False
        Me.Name = "ExcelToolboxForm16"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "数据查漏"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumCol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
