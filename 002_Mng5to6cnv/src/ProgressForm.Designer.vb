<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressForm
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.Labelcnt = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Labelplnname = New System.Windows.Forms.Label()
        Me.Labeldirname = New System.Windows.Forms.Label()
        Me.LabelMoveDir = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(12, 101)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(407, 23)
        Me.ProgressBar.TabIndex = 0
        '
        'Labelcnt
        '
        Me.Labelcnt.AutoSize = True
        Me.Labelcnt.Location = New System.Drawing.Point(12, 66)
        Me.Labelcnt.Name = "Labelcnt"
        Me.Labelcnt.Size = New System.Drawing.Size(41, 12)
        Me.Labelcnt.TabIndex = 1
        Me.Labelcnt.Text = "物件数"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "フォルダ名 ："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "物件名 ："
        '
        'Labelplnname
        '
        Me.Labelplnname.AutoSize = True
        Me.Labelplnname.Location = New System.Drawing.Point(81, 39)
        Me.Labelplnname.Name = "Labelplnname"
        Me.Labelplnname.Size = New System.Drawing.Size(47, 12)
        Me.Labelplnname.TabIndex = 5
        Me.Labelplnname.Text = "物件名："
        '
        'Labeldirname
        '
        Me.Labeldirname.AutoSize = True
        Me.Labeldirname.Location = New System.Drawing.Point(81, 18)
        Me.Labeldirname.Name = "Labeldirname"
        Me.Labeldirname.Size = New System.Drawing.Size(58, 12)
        Me.Labeldirname.TabIndex = 4
        Me.Labeldirname.Text = "フォルダ名："
        '
        'LabelMoveDir
        '
        Me.LabelMoveDir.AutoSize = True
        Me.LabelMoveDir.Location = New System.Drawing.Point(12, 84)
        Me.LabelMoveDir.Name = "LabelMoveDir"
        Me.LabelMoveDir.Size = New System.Drawing.Size(41, 12)
        Me.LabelMoveDir.TabIndex = 6
        Me.LabelMoveDir.Text = "移動先"
        '
        'ProgressForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 135)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelMoveDir)
        Me.Controls.Add(Me.Labelplnname)
        Me.Controls.Add(Me.Labeldirname)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Labelcnt)
        Me.Controls.Add(Me.ProgressBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProgressForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "処理中．．．"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Labelcnt As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Labelplnname As System.Windows.Forms.Label
    Friend WithEvents Labeldirname As System.Windows.Forms.Label
    Friend WithEvents LabelMoveDir As System.Windows.Forms.Label
End Class
