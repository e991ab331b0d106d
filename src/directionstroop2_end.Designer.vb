<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class directionstroop2_end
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
        Me.gmiss = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gtime = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'gmiss
        '
        Me.gmiss.AutoSize = True
        Me.gmiss.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gmiss.Location = New System.Drawing.Point(275, 57)
        Me.gmiss.Name = "gmiss"
        Me.gmiss.Size = New System.Drawing.Size(119, 48)
        Me.gmiss.TabIndex = 18
        Me.gmiss.Text = "00回"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(262, 48)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "間違った数："
        '
        'gtime
        '
        Me.gtime.AutoSize = True
        Me.gtime.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gtime.Location = New System.Drawing.Point(138, 9)
        Me.gtime.Name = "gtime"
        Me.gtime.Size = New System.Drawing.Size(119, 48)
        Me.gtime.TabIndex = 16
        Me.gtime.Text = "00秒"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(143, 48)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "時間："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(126, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(352, 53)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "モードセレクトへ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 40.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(248, 199)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 54)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "タイトルへ"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(0, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(38, 12)
        Me.Label99.TabIndex = 19
        Me.Label99.Text = "Label5"
        Me.Label99.Visible = False
        '
        'directionstroop2_end
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 262)
        Me.Controls.Add(Me.Label99)
        Me.Controls.Add(Me.gmiss)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.gtime)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "directionstroop2_end"
        Me.Text = "directionstroop_end"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gmiss As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gtime As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
End Class
