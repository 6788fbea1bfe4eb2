<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTbl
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
        Me.btnCalTbl = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtHData = New System.Windows.Forms.TextBox()
        Me.cmbHData = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.txtVinc = New System.Windows.Forms.TextBox()
        Me.txtVmax = New System.Windows.Forms.TextBox()
        Me.txtVmin = New System.Windows.Forms.TextBox()
        Me.cmbVData = New System.Windows.Forms.ComboBox()
        Me.chkAdd = New System.Windows.Forms.CheckBox()
        Me.btntblend = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCalTbl
        '
        Me.btnCalTbl.Location = New System.Drawing.Point(254, 284)
        Me.btnCalTbl.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCalTbl.Name = "btnCalTbl"
        Me.btnCalTbl.Size = New System.Drawing.Size(88, 29)
        Me.btnCalTbl.TabIndex = 0
        Me.btnCalTbl.Text = "計算"
        Me.btnCalTbl.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtHData)
        Me.GroupBox1.Controls.Add(Me.cmbHData)
        Me.GroupBox1.Location = New System.Drawing.Point(46, 182)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(323, 58)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "固定物性"
        '
        'txtHData
        '
        Me.txtHData.Location = New System.Drawing.Point(180, 22)
        Me.txtHData.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHData.Name = "txtHData"
        Me.txtHData.Size = New System.Drawing.Size(88, 23)
        Me.txtHData.TabIndex = 6
        '
        'cmbHData
        '
        Me.cmbHData.FormattingEnabled = True
        Me.cmbHData.Location = New System.Drawing.Point(19, 22)
        Me.cmbHData.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbHData.Name = "cmbHData"
        Me.cmbHData.Size = New System.Drawing.Size(153, 23)
        Me.cmbHData.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblMin)
        Me.GroupBox2.Controls.Add(Me.txtVinc)
        Me.GroupBox2.Controls.Add(Me.txtVmax)
        Me.GroupBox2.Controls.Add(Me.txtVmin)
        Me.GroupBox2.Controls.Add(Me.cmbVData)
        Me.GroupBox2.Location = New System.Drawing.Point(46, 15)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(323, 160)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "変動物性"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(125, 126)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "増　分"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(125, 95)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 15)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "最大値"
        '
        'lblMin
        '
        Me.lblMin.AutoSize = True
        Me.lblMin.Location = New System.Drawing.Point(125, 64)
        Me.lblMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(43, 15)
        Me.lblMin.TabIndex = 6
        Me.lblMin.Text = "最小値"
        '
        'txtVinc
        '
        Me.txtVinc.Location = New System.Drawing.Point(180, 122)
        Me.txtVinc.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVinc.Name = "txtVinc"
        Me.txtVinc.Size = New System.Drawing.Size(88, 23)
        Me.txtVinc.TabIndex = 4
        '
        'txtVmax
        '
        Me.txtVmax.Location = New System.Drawing.Point(180, 91)
        Me.txtVmax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVmax.Name = "txtVmax"
        Me.txtVmax.Size = New System.Drawing.Size(88, 23)
        Me.txtVmax.TabIndex = 3
        '
        'txtVmin
        '
        Me.txtVmin.Location = New System.Drawing.Point(180, 60)
        Me.txtVmin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVmin.Name = "txtVmin"
        Me.txtVmin.Size = New System.Drawing.Size(88, 23)
        Me.txtVmin.TabIndex = 2
        '
        'cmbVData
        '
        Me.cmbVData.FormattingEnabled = True
        Me.cmbVData.Location = New System.Drawing.Point(19, 22)
        Me.cmbVData.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbVData.Name = "cmbVData"
        Me.cmbVData.Size = New System.Drawing.Size(153, 23)
        Me.cmbVData.TabIndex = 1
        '
        'chkAdd
        '
        Me.chkAdd.AutoSize = True
        Me.chkAdd.Location = New System.Drawing.Point(46, 261)
        Me.chkAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAdd.Name = "chkAdd"
        Me.chkAdd.Size = New System.Drawing.Size(105, 19)
        Me.chkAdd.TabIndex = 4
        Me.chkAdd.Text = "既存の表に追加"
        Me.chkAdd.UseVisualStyleBackColor = True
        '
        'btntblend
        '
        Me.btntblend.Location = New System.Drawing.Point(357, 284)
        Me.btntblend.Margin = New System.Windows.Forms.Padding(4)
        Me.btntblend.Name = "btntblend"
        Me.btntblend.Size = New System.Drawing.Size(88, 29)
        Me.btntblend.TabIndex = 5
        Me.btntblend.Text = "戻る"
        Me.btntblend.UseVisualStyleBackColor = True
        '
        'frmTbl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Beige
        Me.ClientSize = New System.Drawing.Size(458, 328)
        Me.Controls.Add(Me.btntblend)
        Me.Controls.Add(Me.chkAdd)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCalTbl)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmTbl"
        Me.Text = "湿度表作成"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCalTbl As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtHData As TextBox
    Friend WithEvents cmbHData As ComboBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblMin As Label
    Friend WithEvents txtVinc As TextBox
    Friend WithEvents txtVmax As TextBox
    Friend WithEvents txtVmin As TextBox
    Friend WithEvents cmbVData As ComboBox
    Friend WithEvents chkAdd As CheckBox
    Friend WithEvents btntblend As Button
End Class
