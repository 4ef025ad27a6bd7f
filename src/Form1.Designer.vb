<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Data1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpenFile1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.檔案FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.載入MSG文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.儲存MSG變更 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.結束ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.遊戲語系與版本ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.中文版ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.日文版ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.自動字元轉換ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.工具TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.搜尋字串ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.說明HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.使用說明ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.關於本程式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.Data1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Data1
        '
        Me.Data1.AllowUserToAddRows = False
        Me.Data1.AllowUserToDeleteRows = False
        Me.Data1.AllowUserToResizeColumns = False
        Me.Data1.AllowUserToResizeRows = False
        Me.Data1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Data1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.Data1.Location = New System.Drawing.Point(0, 24)
        Me.Data1.MultiSelect = False
        Me.Data1.Name = "Data1"
        Me.Data1.ReadOnly = True
        Me.Data1.RowHeadersVisible = False
        Me.Data1.RowTemplate.Height = 24
        Me.Data1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Data1.Size = New System.Drawing.Size(600, 496)
        Me.Data1.TabIndex = 16
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn1.HeaderText = "編號"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn2.HeaderText = "位置"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 50
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.FillWeight = 1000.0!
        Me.DataGridViewTextBoxColumn3.HeaderText = "內容"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 1000
        '
        'OpenFile1
        '
        Me.OpenFile1.Filter = "MSG文件(*.n12)|*.n12"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.檔案FToolStripMenuItem, Me.設定OToolStripMenuItem, Me.工具TToolStripMenuItem, Me.說明HToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(600, 24)
        Me.MenuStrip1.TabIndex = 184
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '檔案FToolStripMenuItem
        '
        Me.檔案FToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.載入MSG文件, Me.儲存MSG變更, Me.ToolStripMenuItem7, Me.結束ToolStripMenuItem})
        Me.檔案FToolStripMenuItem.Name = "檔案FToolStripMenuItem"
        Me.檔案FToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.檔案FToolStripMenuItem.Text = "檔案(&F)"
        '
        '載入MSG文件
        '
        Me.載入MSG文件.Name = "載入MSG文件"
        Me.載入MSG文件.Size = New System.Drawing.Size(151, 22)
        Me.載入MSG文件.Text = "載入MSG文件..."
        '
        '儲存MSG變更
        '
        Me.儲存MSG變更.Enabled = False
        Me.儲存MSG變更.Name = "儲存MSG變更"
        Me.儲存MSG變更.Size = New System.Drawing.Size(151, 22)
        Me.儲存MSG變更.Text = "儲存變更"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(148, 6)
        '
        '結束ToolStripMenuItem
        '
        Me.結束ToolStripMenuItem.Name = "結束ToolStripMenuItem"
        Me.結束ToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.結束ToolStripMenuItem.Text = "結束"
        '
        '設定OToolStripMenuItem
        '
        Me.設定OToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.遊戲語系與版本ToolStripMenuItem, Me.ToolStripMenuItem4, Me.自動字元轉換ToolStripMenuItem})
        Me.設定OToolStripMenuItem.Name = "設定OToolStripMenuItem"
        Me.設定OToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.設定OToolStripMenuItem.Text = "設定(&O)"
        '
        '遊戲語系與版本ToolStripMenuItem
        '
        Me.遊戲語系與版本ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.中文版ToolStripMenuItem, Me.日文版ToolStripMenuItem})
        Me.遊戲語系與版本ToolStripMenuItem.Name = "遊戲語系與版本ToolStripMenuItem"
        Me.遊戲語系與版本ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.遊戲語系與版本ToolStripMenuItem.Text = "遊戲語系與版本"
        '
        '中文版ToolStripMenuItem
        '
        Me.中文版ToolStripMenuItem.CheckOnClick = True
        Me.中文版ToolStripMenuItem.Name = "中文版ToolStripMenuItem"
        Me.中文版ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.中文版ToolStripMenuItem.Text = "中文版"
        '
        '日文版ToolStripMenuItem
        '
        Me.日文版ToolStripMenuItem.CheckOnClick = True
        Me.日文版ToolStripMenuItem.Name = "日文版ToolStripMenuItem"
        Me.日文版ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.日文版ToolStripMenuItem.Text = "日文版"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(151, 6)
        '
        '自動字元轉換ToolStripMenuItem
        '
        Me.自動字元轉換ToolStripMenuItem.CheckOnClick = True
        Me.自動字元轉換ToolStripMenuItem.Name = "自動字元轉換ToolStripMenuItem"
        Me.自動字元轉換ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.自動字元轉換ToolStripMenuItem.Text = "自動字元轉換"
        '
        '工具TToolStripMenuItem
        '
        Me.工具TToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.搜尋字串ToolStripMenuItem})
        Me.工具TToolStripMenuItem.Name = "工具TToolStripMenuItem"
        Me.工具TToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.工具TToolStripMenuItem.Text = "工具(&T)"
        '
        '搜尋字串ToolStripMenuItem
        '
        Me.搜尋字串ToolStripMenuItem.Name = "搜尋字串ToolStripMenuItem"
        Me.搜尋字串ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.搜尋字串ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.搜尋字串ToolStripMenuItem.Text = "搜尋字串..."
        '
        '說明HToolStripMenuItem
        '
        Me.說明HToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.使用說明ToolStripMenuItem, Me.ToolStripMenuItem10, Me.關於本程式ToolStripMenuItem})
        Me.說明HToolStripMenuItem.Name = "說明HToolStripMenuItem"
        Me.說明HToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.說明HToolStripMenuItem.Text = "說明(&H)"
        '
        '使用說明ToolStripMenuItem
        '
        Me.使用說明ToolStripMenuItem.Name = "使用說明ToolStripMenuItem"
        Me.使用說明ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.使用說明ToolStripMenuItem.Text = "使用說明"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(136, 6)
        '
        '關於本程式ToolStripMenuItem
        '
        Me.關於本程式ToolStripMenuItem.Name = "關於本程式ToolStripMenuItem"
        Me.關於本程式ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.關於本程式ToolStripMenuItem.Text = "關於本程式..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 520)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(600, 22)
        Me.StatusStrip1.TabIndex = 185
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 542)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Data1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "【革新】MSG文件編輯器 Build 8.1.4.1"
        CType(Me.Data1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Data1 As System.Windows.Forms.DataGridView
    Friend WithEvents OpenFile1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 檔案FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 載入MSG文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 儲存MSG變更 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 結束ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 遊戲語系與版本ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 中文版ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 日文版ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 自動字元轉換ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 說明HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 使用說明ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 關於本程式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 工具TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 搜尋字串ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
