<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2_Terms_of_service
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
        Me.txt_terms = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txt_terms
        '
        Me.txt_terms.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_terms.Location = New System.Drawing.Point(12, 12)
        Me.txt_terms.Multiline = True
        Me.txt_terms.Name = "txt_terms"
        Me.txt_terms.ReadOnly = True
        Me.txt_terms.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_terms.Size = New System.Drawing.Size(460, 200)
        Me.txt_terms.TabIndex = 0
        Me.txt_terms.Text = "本プログラムは、ねじ切り加工用のNCプログラムを作成するためのものです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "出力されたNCプログラムは、加工の前に必ず内容を確認し、試し加工を行ってください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "本プログラムの使用によって生じた不利益や損害等につきましては、当社は一切の責任を負いかねます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "本プログラムを使用された場合は、本規約に同意されたものとみなします。"
        '
        'Form2_Terms_of_service
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 224)
        Me.Controls.Add(Me.txt_terms)
        Me.Name = "Form2_Terms_of_service"
        Me.Text = "利用規約"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_terms As System.Windows.Forms.TextBox
End Class
