<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
    Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
    Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuFileEnd = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuTool = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuToolORCA = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
    Me.mnuToolOption = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuHelpManual = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
    Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
    Me.mnuHelpUpdate = New System.Windows.Forms.ToolStripMenuItem
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.cmdSearch = New System.Windows.Forms.Button
    Me.txtSDay2 = New WakoDateTimePicker.WakoDateTimePicker
    Me.Label2 = New System.Windows.Forms.Label
    Me.txtSDay1 = New WakoDateTimePicker.WakoDateTimePicker
    Me.Label1 = New System.Windows.Forms.Label
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.dgvData = New System.Windows.Forms.DataGridView
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.cmdEnd = New System.Windows.Forms.Button
    Me.Panel2 = New System.Windows.Forms.Panel
    Me.cmdDeleteALL = New System.Windows.Forms.Button
    Me.cmdDelete = New System.Windows.Forms.Button
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.MenuStrip1.SuspendLayout()
    Me.TableLayoutPanel1.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel1.SuspendLayout()
    Me.Panel2.SuspendLayout()
    Me.SuspendLayout()
    '
    'MenuStrip1
    '
    Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTool, Me.mnuHelp})
    Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
    Me.MenuStrip1.Name = "MenuStrip1"
    Me.MenuStrip1.Size = New System.Drawing.Size(727, 26)
    Me.MenuStrip1.TabIndex = 0
    Me.MenuStrip1.Text = "MenuStrip1"
    '
    'mnuFile
    '
    Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileEnd})
    Me.mnuFile.Name = "mnuFile"
    Me.mnuFile.Size = New System.Drawing.Size(85, 22)
    Me.mnuFile.Text = "ファイル(&F)"
    '
    'mnuFileEnd
    '
    Me.mnuFileEnd.Name = "mnuFileEnd"
    Me.mnuFileEnd.Size = New System.Drawing.Size(118, 22)
    Me.mnuFileEnd.Text = "終了(&X)"
    '
    'mnuTool
    '
    Me.mnuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolORCA, Me.ToolStripMenuItem3, Me.mnuToolOption})
    Me.mnuTool.Name = "mnuTool"
    Me.mnuTool.Size = New System.Drawing.Size(74, 22)
    Me.mnuTool.Text = "ツール(&T)"
    '
    'mnuToolORCA
    '
    Me.mnuToolORCA.Name = "mnuToolORCA"
    Me.mnuToolORCA.Size = New System.Drawing.Size(155, 22)
    Me.mnuToolORCA.Text = "ORCA設定(&S)"
    '
    'ToolStripMenuItem3
    '
    Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
    Me.ToolStripMenuItem3.Size = New System.Drawing.Size(152, 6)
    '
    'mnuToolOption
    '
    Me.mnuToolOption.Name = "mnuToolOption"
    Me.mnuToolOption.Size = New System.Drawing.Size(155, 22)
    Me.mnuToolOption.Text = "オプション(&O)"
    '
    'mnuHelp
    '
    Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpManual, Me.ToolStripMenuItem1, Me.mnuHelpAbout, Me.ToolStripMenuItem2, Me.mnuHelpUpdate})
    Me.mnuHelp.Name = "mnuHelp"
    Me.mnuHelp.Size = New System.Drawing.Size(75, 22)
    Me.mnuHelp.Text = "ヘルプ(&H)"
    '
    'mnuHelpManual
    '
    Me.mnuHelpManual.Name = "mnuHelpManual"
    Me.mnuHelpManual.Size = New System.Drawing.Size(216, 22)
    Me.mnuHelpManual.Text = "オンラインマニュアル(&M)"
    '
    'ToolStripMenuItem1
    '
    Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
    Me.ToolStripMenuItem1.Size = New System.Drawing.Size(213, 6)
    '
    'mnuHelpAbout
    '
    Me.mnuHelpAbout.Name = "mnuHelpAbout"
    Me.mnuHelpAbout.Size = New System.Drawing.Size(216, 22)
    Me.mnuHelpAbout.Text = "バージョン情報(&A)"
    '
    'ToolStripMenuItem2
    '
    Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
    Me.ToolStripMenuItem2.Size = New System.Drawing.Size(213, 6)
    '
    'mnuHelpUpdate
    '
    Me.mnuHelpUpdate.Name = "mnuHelpUpdate"
    Me.mnuHelpUpdate.Size = New System.Drawing.Size(216, 22)
    Me.mnuHelpUpdate.Text = "バージョンアップ確認(&U)"
    '
    'TableLayoutPanel1
    '
    Me.TableLayoutPanel1.ColumnCount = 2
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 127.0!))
    Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 1)
    Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 1)
    Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 26)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.RowCount = 2
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(727, 360)
    Me.TableLayoutPanel1.TabIndex = 1
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.cmdSearch)
    Me.GroupBox1.Controls.Add(Me.txtSDay2)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.txtSDay1)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(591, 61)
    Me.GroupBox1.TabIndex = 0
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "検索条件"
    '
    'cmdSearch
    '
    Me.cmdSearch.Location = New System.Drawing.Point(483, 10)
    Me.cmdSearch.Name = "cmdSearch"
    Me.cmdSearch.Size = New System.Drawing.Size(102, 45)
    Me.cmdSearch.TabIndex = 4
    Me.cmdSearch.Text = "検索(&S)"
    Me.cmdSearch.UseVisualStyleBackColor = True
    '
    'txtSDay2
    '
    Me.txtSDay2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
    Me.txtSDay2.Location = New System.Drawing.Point(232, 25)
    Me.txtSDay2.Name = "txtSDay2"
    Me.txtSDay2.Size = New System.Drawing.Size(119, 22)
    Me.txtSDay2.TabIndex = 3
    Me.txtSDay2.Value = New Date(2018, 8, 18, 11, 43, 14, 606)
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(197, 31)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(29, 15)
    Me.Label2.TabIndex = 2
    Me.Label2.Text = "から"
    '
    'txtSDay1
    '
    Me.txtSDay1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
    Me.txtSDay1.Location = New System.Drawing.Point(67, 25)
    Me.txtSDay1.Name = "txtSDay1"
    Me.txtSDay1.Size = New System.Drawing.Size(119, 22)
    Me.txtSDay1.TabIndex = 1
    Me.txtSDay1.Value = New Date(2018, 8, 18, 11, 43, 14, 606)
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(9, 31)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(52, 15)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "対象日"
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.dgvData)
    Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GroupBox2.Location = New System.Drawing.Point(3, 78)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(594, 279)
    Me.GroupBox2.TabIndex = 1
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "結果"
    '
    'dgvData
    '
    Me.dgvData.AllowUserToAddRows = False
    Me.dgvData.AllowUserToDeleteRows = False
    Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
    Me.dgvData.Location = New System.Drawing.Point(3, 18)
    Me.dgvData.Name = "dgvData"
    Me.dgvData.ReadOnly = True
    Me.dgvData.RowTemplate.Height = 21
    Me.dgvData.Size = New System.Drawing.Size(588, 258)
    Me.dgvData.TabIndex = 0
    '
    'Panel1
    '
    Me.Panel1.Controls.Add(Me.cmdEnd)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel1.Location = New System.Drawing.Point(603, 3)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(121, 69)
    Me.Panel1.TabIndex = 2
    '
    'cmdEnd
    '
    Me.cmdEnd.Location = New System.Drawing.Point(10, 16)
    Me.cmdEnd.Name = "cmdEnd"
    Me.cmdEnd.Size = New System.Drawing.Size(102, 45)
    Me.cmdEnd.TabIndex = 0
    Me.cmdEnd.Text = "終了(&X)"
    Me.cmdEnd.UseVisualStyleBackColor = True
    '
    'Panel2
    '
    Me.Panel2.Controls.Add(Me.cmdDeleteALL)
    Me.Panel2.Controls.Add(Me.cmdDelete)
    Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel2.Location = New System.Drawing.Point(603, 78)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(121, 279)
    Me.Panel2.TabIndex = 3
    '
    'cmdDeleteALL
    '
    Me.cmdDeleteALL.ForeColor = System.Drawing.Color.Red
    Me.cmdDeleteALL.Location = New System.Drawing.Point(9, 89)
    Me.cmdDeleteALL.Name = "cmdDeleteALL"
    Me.cmdDeleteALL.Size = New System.Drawing.Size(102, 45)
    Me.cmdDeleteALL.TabIndex = 2
    Me.cmdDeleteALL.Text = "全削除(&A)"
    Me.cmdDeleteALL.UseVisualStyleBackColor = True
    '
    'cmdDelete
    '
    Me.cmdDelete.Location = New System.Drawing.Point(10, 18)
    Me.cmdDelete.Name = "cmdDelete"
    Me.cmdDelete.Size = New System.Drawing.Size(102, 45)
    Me.cmdDelete.TabIndex = 1
    Me.cmdDelete.Text = "選択削除(&D)"
    Me.cmdDelete.UseVisualStyleBackColor = True
    '
    'Timer1
    '
    Me.Timer1.Interval = 2000
    '
    'frmMain
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(727, 386)
    Me.Controls.Add(Me.TableLayoutPanel1)
    Me.Controls.Add(Me.MenuStrip1)
    Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MainMenuStrip = Me.MenuStrip1
    Me.Margin = New System.Windows.Forms.Padding(4)
    Me.Name = "frmMain"
    Me.Text = "ORCA 排他制御メインテナンス"
    Me.MenuStrip1.ResumeLayout(False)
    Me.MenuStrip1.PerformLayout()
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel1.ResumeLayout(False)
    Me.Panel2.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
  Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuFileEnd As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuTool As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuToolORCA As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuHelpManual As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents mnuHelpUpdate As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents dgvData As System.Windows.Forms.DataGridView
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents cmdEnd As System.Windows.Forms.Button
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents cmdDeleteALL As System.Windows.Forms.Button
  Friend WithEvents cmdDelete As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents mnuToolOption As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents cmdSearch As System.Windows.Forms.Button
  Friend WithEvents txtSDay2 As WakoDateTimePicker.WakoDateTimePicker
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents txtSDay1 As WakoDateTimePicker.WakoDateTimePicker
  Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
