<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUkeNo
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.numNo = New System.Windows.Forms.NumericUpDown()
        Me.cmdSettei = New System.Windows.Forms.Button()
        CType(Me.numNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'numNo
        '
        Me.numNo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numNo.Location = New System.Drawing.Point(37, 38)
        Me.numNo.Name = "numNo"
        Me.numNo.Size = New System.Drawing.Size(89, 23)
        Me.numNo.TabIndex = 0
        '
        'cmdSettei
        '
        Me.cmdSettei.Location = New System.Drawing.Point(159, 36)
        Me.cmdSettei.Name = "cmdSettei"
        Me.cmdSettei.Size = New System.Drawing.Size(77, 29)
        Me.cmdSettei.TabIndex = 1
        Me.cmdSettei.Text = "設定"
        Me.cmdSettei.UseVisualStyleBackColor = True
        '
        'frmUkeNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 99)
        Me.Controls.Add(Me.cmdSettei)
        Me.Controls.Add(Me.numNo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmUkeNo"
        Me.Text = "受付Ｎｏ設定"
        CType(Me.numNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents numNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdSettei As System.Windows.Forms.Button
End Class
