<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguration
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog1Color As System.Windows.Forms.ColorDialog
    Public WithEvents endBtn As System.Windows.Forms.Button
    Public WithEvents kosinBtn As System.Windows.Forms.Button

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguration))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog()
        Me.endBtn = New System.Windows.Forms.Button()
        Me.kosinBtn = New System.Windows.Forms.Button()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Frame12 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ColorBtn1 = New System.Windows.Forms.Button()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'endBtn
        '
        Me.endBtn.BackColor = System.Drawing.SystemColors.Control
        Me.endBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.endBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.endBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.endBtn.Image = CType(resources.GetObject("endBtn.Image"), System.Drawing.Image)
        Me.endBtn.Location = New System.Drawing.Point(464, 459)
        Me.endBtn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.endBtn.Name = "endBtn"
        Me.endBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.endBtn.Size = New System.Drawing.Size(95, 40)
        Me.endBtn.TabIndex = 1
        Me.endBtn.Text = "閉じる"
        Me.endBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.endBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.endBtn.UseVisualStyleBackColor = True
        '
        'kosinBtn
        '
        Me.kosinBtn.BackColor = System.Drawing.SystemColors.Control
        Me.kosinBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.kosinBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.kosinBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.kosinBtn.Location = New System.Drawing.Point(364, 459)
        Me.kosinBtn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.kosinBtn.Name = "kosinBtn"
        Me.kosinBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.kosinBtn.Size = New System.Drawing.Size(95, 40)
        Me.kosinBtn.TabIndex = 0
        Me.kosinBtn.Text = "更新"
        Me.kosinBtn.UseVisualStyleBackColor = True
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.Controls.Add(Me.GroupBox1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame12)
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 28)
        Me.SSTab1_TabPage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(550, 413)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "基本設定"
        Me.SSTab1_TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 112)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(500, 144)
        Me.GroupBox1.TabIndex = 70
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "オプション"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(20, 32)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(325, 27)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "起動時に最小化し､タスクトレイに常駐する"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Frame12
        '
        Me.Frame12.BackColor = System.Drawing.Color.Transparent
        Me.Frame12.Controls.Add(Me.Label1)
        Me.Frame12.Controls.Add(Me.ColorBtn1)
        Me.Frame12.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(20, 20)
        Me.Frame12.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame12.Size = New System.Drawing.Size(500, 85)
        Me.Frame12.TabIndex = 69
        Me.Frame12.TabStop = False
        Me.Frame12.Text = "基本カラー"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(20, 30)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 40)
        Me.Label1.TabIndex = 10
        '
        'ColorBtn1
        '
        Me.ColorBtn1.BackColor = System.Drawing.Color.Transparent
        Me.ColorBtn1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorBtn1.Location = New System.Drawing.Point(195, 30)
        Me.ColorBtn1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ColorBtn1.Name = "ColorBtn1"
        Me.ColorBtn1.Size = New System.Drawing.Size(51, 41)
        Me.ColorBtn1.TabIndex = 11
        Me.ColorBtn1.Text = "選択"
        Me.ColorBtn1.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.Controls.Add(Me.Frame9)
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.SSTab1_TabPage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(550, 419)
        Me.SSTab1_TabPage2.TabIndex = 0
        Me.SSTab1_TabPage2.Text = "自動起動"
        Me.SSTab1_TabPage2.UseVisualStyleBackColor = True
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.Color.Transparent
        Me.Frame9.Controls.Add(Me.CheckBox2)
        Me.Frame9.Controls.Add(Me.Label4)
        Me.Frame9.Controls.Add(Me.ComboBox1)
        Me.Frame9.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(20, 20)
        Me.Frame9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(500, 198)
        Me.Frame9.TabIndex = 32
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "バックアップの自動起動"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(28, 39)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(287, 27)
        Me.CheckBox2.TabIndex = 37
        Me.CheckBox2.Text = "指定した時刻にバックアップを行なう"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(49, 85)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 23)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "バックアップ時刻"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(186, 81)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(92, 31)
        Me.ComboBox1.TabIndex = 34
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.SSTab1_TabPage1)
        Me.TabControl1.Controls.Add(Me.SSTab1_TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(42, 24)
        Me.TabControl1.Location = New System.Drawing.Point(5, 5)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 2
        Me.TabControl1.Size = New System.Drawing.Size(558, 445)
        Me.TabControl1.TabIndex = 2
        '
        'frmConfiguration
        '
        Me.AcceptButton = Me.endBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(568, 506)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.endBtn)
        Me.Controls.Add(Me.kosinBtn)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguration"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "環境設定"
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Frame12.ResumeLayout(False)
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColorBtn1 As System.Windows.Forms.Button
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents Frame9 As System.Windows.Forms.GroupBox
    Public WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox

End Class
