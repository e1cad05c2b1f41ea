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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.シリアルポートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ローテーターの種類ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.オフセット調整ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.フルスケール調整ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.停止角度の補正ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CH2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CH3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.設定ToolStripMenuItem, Me.CH2ToolStripMenuItem, Me.CH3ToolStripMenuItem, Me.バージョン情報ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(360, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.シリアルポートToolStripMenuItem, Me.ローテーターの種類ToolStripMenuItem, Me.オフセット調整ToolStripMenuItem, Me.フルスケール調整ToolStripMenuItem, Me.停止角度の補正ToolStripMenuItem})
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        Me.設定ToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.設定ToolStripMenuItem.Text = "設定(&S)"
        '
        'シリアルポートToolStripMenuItem
        '
        Me.シリアルポートToolStripMenuItem.Name = "シリアルポートToolStripMenuItem"
        Me.シリアルポートToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.シリアルポートToolStripMenuItem.Text = "シリアルポート(&C)"
        '
        'ローテーターの種類ToolStripMenuItem
        '
        Me.ローテーターの種類ToolStripMenuItem.Name = "ローテーターの種類ToolStripMenuItem"
        Me.ローテーターの種類ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ローテーターの種類ToolStripMenuItem.Text = "ローテーターの種類(&R)"
        '
        'オフセット調整ToolStripMenuItem
        '
        Me.オフセット調整ToolStripMenuItem.Name = "オフセット調整ToolStripMenuItem"
        Me.オフセット調整ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.オフセット調整ToolStripMenuItem.Text = "オフセット調整(&O)"
        '
        'フルスケール調整ToolStripMenuItem
        '
        Me.フルスケール調整ToolStripMenuItem.Name = "フルスケール調整ToolStripMenuItem"
        Me.フルスケール調整ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.フルスケール調整ToolStripMenuItem.Text = "フルスケール調整(&F)"
        '
        '停止角度の補正ToolStripMenuItem
        '
        Me.停止角度の補正ToolStripMenuItem.Name = "停止角度の補正ToolStripMenuItem"
        Me.停止角度の補正ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.停止角度の補正ToolStripMenuItem.Text = "停止角度の補正(&T)"
        '
        'CH2ToolStripMenuItem
        '
        Me.CH2ToolStripMenuItem.Name = "CH2ToolStripMenuItem"
        Me.CH2ToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.CH2ToolStripMenuItem.Text = "CH2"
        '
        'CH3ToolStripMenuItem
        '
        Me.CH3ToolStripMenuItem.Name = "CH3ToolStripMenuItem"
        Me.CH3ToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.CH3ToolStripMenuItem.Text = "CH3"
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(110, 20)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報(&A)"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 35)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(163, 75)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "AZIMATH"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 46)
        Me.Label3.TabIndex = 0
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(185, 35)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(163, 75)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ELEVATION"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 46)
        Me.Label4.TabIndex = 0
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(12, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(173, 18)
        Me.Label5.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Location = New System.Drawing.Point(214, 118)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 37)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "開始"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.SystemColors.Control
        Me.Button13.Enabled = False
        Me.Button13.Location = New System.Drawing.Point(284, 118)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(64, 37)
        Me.Button13.TabIndex = 5
        Me.Button13.Text = "停止"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 150
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(360, 167)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "CH1 SolteVel"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents 設定ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents シリアルポートToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ローテーターの種類ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents オフセット調整ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents フルスケール調整ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 停止角度の補正ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CH2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CH3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Timer1 As Timer
End Class
