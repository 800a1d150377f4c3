<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナに必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナに必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CLOSEbtn = New System.Windows.Forms.Button()
        Me.OPEN16I = New System.Windows.Forms.Button()
        Me.OPEN16O = New System.Windows.Forms.Button()
        Me.OPEN88 = New System.Windows.Forms.Button()
        Me.IDNUM = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'CLOSEbtn
        '
        Me.CLOSEbtn.Location = New System.Drawing.Point(147, 97)
        Me.CLOSEbtn.Name = "CLOSEbtn"
        Me.CLOSEbtn.Size = New System.Drawing.Size(91, 54)
        Me.CLOSEbtn.TabIndex = 3
        Me.CLOSEbtn.Text = "終了(CLOSE)"
        Me.CLOSEbtn.UseVisualStyleBackColor = True
        '
        'OPEN16I
        '
        Me.OPEN16I.Location = New System.Drawing.Point(29, 49)
        Me.OPEN16I.Name = "OPEN16I"
        Me.OPEN16I.Size = New System.Drawing.Size(102, 30)
        Me.OPEN16I.TabIndex = 4
        Me.OPEN16I.Text = "INS16I OPEN"
        Me.OPEN16I.UseVisualStyleBackColor = True
        '
        'OPEN16O
        '
        Me.OPEN16O.Location = New System.Drawing.Point(29, 85)
        Me.OPEN16O.Name = "OPEN16O"
        Me.OPEN16O.Size = New System.Drawing.Size(102, 30)
        Me.OPEN16O.TabIndex = 5
        Me.OPEN16O.Text = "INS16O OPEN"
        Me.OPEN16O.UseVisualStyleBackColor = True
        '
        'OPEN88
        '
        Me.OPEN88.Location = New System.Drawing.Point(29, 121)
        Me.OPEN88.Name = "OPEN88"
        Me.OPEN88.Size = New System.Drawing.Size(102, 30)
        Me.OPEN88.TabIndex = 6
        Me.OPEN88.Text = "INS8/8 OPEN"
        Me.OPEN88.UseVisualStyleBackColor = True
        '
        'IDNUM
        '
        Me.IDNUM.FormattingEnabled = True
        Me.IDNUM.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F"})
        Me.IDNUM.Location = New System.Drawing.Point(84, 12)
        Me.IDNUM.Name = "IDNUM"
        Me.IDNUM.Size = New System.Drawing.Size(47, 20)
        Me.IDNUM.TabIndex = 7
        Me.IDNUM.Text = "0"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(263, 168)
        Me.Controls.Add(Me.IDNUM)
        Me.Controls.Add(Me.OPEN88)
        Me.Controls.Add(Me.OPEN16O)
        Me.Controls.Add(Me.OPEN16I)
        Me.Controls.Add(Me.CLOSEbtn)
        Me.Name = "Form1"
        Me.Text = "TUSB-INSXX START PANEL"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CLOSEbtn As System.Windows.Forms.Button
    Friend WithEvents OPEN16I As System.Windows.Forms.Button
    Friend WithEvents OPEN16O As System.Windows.Forms.Button
    Friend WithEvents OPEN88 As System.Windows.Forms.Button
    Friend WithEvents IDNUM As System.Windows.Forms.ComboBox

End Class
