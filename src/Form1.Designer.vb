<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイル = New System.Windows.Forms.ToolStripMenuItem()
        Me.新規 = New System.Windows.Forms.ToolStripMenuItem()
        Me.開く = New System.Windows.Forms.ToolStripMenuItem()
        Me.上書き保存 = New System.Windows.Forms.ToolStripMenuItem()
        Me.名前を付けて保存 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.印刷 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.リーグ戦 = New System.Windows.Forms.ToolStripMenuItem()
        Me.対戦票出力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.対戦一覧出力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了 = New System.Windows.Forms.ToolStripMenuItem()
        Me.編集 = New System.Windows.Forms.ToolStripMenuItem()
        Me.検索 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.枠コピー = New System.Windows.Forms.ToolStripMenuItem()
        Me.枠貼付 = New System.Windows.Forms.ToolStripMenuItem()
        Me.一括削除 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.枠追加 = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.用紙設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.罫線自動の設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ワンクリック罫線の設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.勝ち上りチーム設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.書式 = New System.Windows.Forms.ToolStripMenuItem()
        Me.枠のサイズ = New System.Windows.Forms.ToolStripMenuItem()
        Me.やぐら幅 = New System.Windows.Forms.ToolStripMenuItem()
        Me.位置調整 = New System.Windows.Forms.ToolStripMenuItem()
        Me.得点詳細の行間 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.フォント = New System.Windows.Forms.ToolStripMenuItem()
        Me.線種 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Boxプロパティ = New System.Windows.Forms.ToolStripMenuItem()
        Me.挿入 = New System.Windows.Forms.ToolStripMenuItem()
        Me.コメント挿入 = New System.Windows.Forms.ToolStripMenuItem()
        Me.単語挿入 = New System.Windows.Forms.ToolStripMenuItem()
        Me.試合番号設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.試合進行予定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.決定戦メニュー = New System.Windows.Forms.ToolStripMenuItem()
        Me.表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.表示倍率 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.決勝戦の所属を表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.試合番号を表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.試合進行予定を表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.棄権者の字消 = New System.Windows.Forms.ToolStripMenuItem()
        Me.勝ち上りチーム表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプ = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報 = New System.Windows.Forms.ToolStripMenuItem()
        Me.解除キーの入力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdOpn = New System.Windows.Forms.Button()
        Me.Cmd基本 = New System.Windows.Forms.Button()
        Me.Cmd罫線 = New System.Windows.Forms.Button()
        Me.Cmd選手 = New System.Windows.Forms.Button()
        Me.Cmd結果 = New System.Windows.Forms.Button()
        Me.CmdUndo = New System.Windows.Forms.Button()
        Me.CmdRedo = New System.Windows.Forms.Button()
        Me.CmdPrev = New System.Windows.Forms.Button()
        Me.CmdNext = New System.Windows.Forms.Button()
        Me.CmdNewPage = New System.Windows.Forms.Button()
        Me.CmdPageDelete = New System.Windows.Forms.Button()
        Me.ボタン欄 = New System.Windows.Forms.FlowLayoutPanel()
        Me.CmbPage = New System.Windows.Forms.ComboBox()
        Me.用紙枠 = New System.Windows.Forms.Panel()
        Me.用紙 = New System.Windows.Forms.PictureBox()
        Me.Base = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.座標 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.ボタン欄.SuspendLayout()
        Me.用紙枠.SuspendLayout()
        CType(Me.用紙, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイル, Me.編集, Me.設定, Me.書式, Me.挿入, Me.表示, Me.ヘルプ})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        '新規
        '
        Me.新規.Name = "新規"
        Me.新規.Text = "新規作成(&N)"
        '
        '開く
        '
        Me.開く.Name = "開く"
        Me.開く.Text = "開く(&O)..."
        '
        '上書き保存
        '
        Me.上書き保存.Name = "上書き保存"
        Me.上書き保存.Text = "上書き保存(&S)"
        '
        '名前を付けて保存
        '
        Me.名前を付けて保存.Name = "名前を付けて保存"
        Me.名前を付けて保存.Text = "名前を付けて保存(&A)..."
        '
        '印刷
        '
        Me.印刷.Name = "印刷"
        Me.印刷.Text = "印刷(&P)..."
        '
        'リーグ戦
        '
        Me.リーグ戦.Name = "リーグ戦"
        Me.リーグ戦.Text = "リーグ戦読込..."
        '
        '対戦票出力
        '
        Me.対戦票出力.Name = "対戦票出力"
        Me.対戦票出力.Text = "対戦票出力..."
        '
        '対戦一覧出力
        '
        Me.対戦一覧出力.Name = "対戦一覧出力"
        Me.対戦一覧出力.Text = "対戦一覧出力..."
        '
        '終了
        '
        Me.終了.Name = "終了"
        Me.終了.Text = "終了(&X)"
        '
        'ファイル
        '
        Me.ファイル.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規, Me.開く, Me.上書き保存, Me.名前を付けて保存, Me.ToolStripSeparator1, Me.印刷, Me.ToolStripSeparator2, Me.リーグ戦, Me.対戦票出力, Me.対戦一覧出力, Me.ToolStripSeparator3, Me.終了})
        Me.ファイル.Name = "ファイル"
        Me.ファイル.Text = "ファイル(&F)"
        '
        '検索
        '
        Me.検索.Name = "検索"
        Me.検索.Text = "検索..."
        '
        '枠コピー
        '
        Me.枠コピー.Name = "枠コピー"
        Me.枠コピー.Text = "枠のコピー"
        '
        '枠貼付
        '
        Me.枠貼付.Name = "枠貼付"
        Me.枠貼付.Text = "枠の貼り付け"
        '
        '一括削除
        '
        Me.一括削除.Name = "一括削除"
        Me.一括削除.Text = "一括削除"
        '
        '枠追加
        '
        Me.枠追加.Name = "枠追加"
        Me.枠追加.Text = "枠の追加"
        '
        '編集
        '
        Me.編集.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.検索, Me.ToolStripSeparator4, Me.枠コピー, Me.枠貼付, Me.一括削除, Me.ToolStripSeparator5, Me.枠追加})
        Me.編集.Name = "編集"
        Me.編集.Text = "編集(&E)"
        '
        '用紙設定
        '
        Me.用紙設定.Name = "用紙設定"
        Me.用紙設定.Text = "用紙設定..."
        '
        '罫線自動の設定
        '
        Me.罫線自動の設定.Name = "罫線自動の設定"
        Me.罫線自動の設定.Text = "罫線自動の設定..."
        '
        'ワンクリック罫線の設定
        '
        Me.ワンクリック罫線の設定.Name = "ワンクリック罫線の設定"
        Me.ワンクリック罫線の設定.Text = "ワンクリック罫線の設定..."
        '
        '勝ち上りチーム設定
        '
        Me.勝ち上りチーム設定.Name = "勝ち上りチーム設定"
        Me.勝ち上りチーム設定.Text = "勝ち上りチーム設定..."
        '
        '設定
        '
        Me.設定.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.用紙設定, Me.罫線自動の設定, Me.ワンクリック罫線の設定, Me.勝ち上りチーム設定})
        Me.設定.Name = "設定"
        Me.設定.Text = "設定(&S)"
        '
        '枠のサイズ
        '
        Me.枠のサイズ.Name = "枠のサイズ"
        Me.枠のサイズ.Text = "枠のサイズ..."
        '
        'やぐら幅
        '
        Me.やぐら幅.Name = "やぐら幅"
        Me.やぐら幅.Text = "やぐら幅..."
        '
        '位置調整
        '
        Me.位置調整.Name = "位置調整"
        Me.位置調整.Text = "位置(隙間)調整..."
        '
        '得点詳細の行間
        '
        Me.得点詳細の行間.Name = "得点詳細の行間"
        Me.得点詳細の行間.Text = "得点詳細の行間..."
        '
        'フォント
        '
        Me.フォント.Name = "フォント"
        Me.フォント.Text = "フォント・文字間隔..."
        '
        '線種
        '
        Me.線種.Name = "線種"
        Me.線種.Text = "線種..."
        '
        'Boxプロパティ
        '
        Me.Boxプロパティ.Name = "Boxプロパティ"
        Me.Boxプロパティ.Text = "Boxプロパティ..."
        '
        '書式
        '
        Me.書式.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.枠のサイズ, Me.やぐら幅, Me.位置調整, Me.得点詳細の行間, Me.ToolStripSeparator6, Me.フォント, Me.線種, Me.Boxプロパティ})
        Me.書式.Name = "書式"
        Me.書式.Text = "書式(&O)"
        '
        'コメント挿入
        '
        Me.コメント挿入.Name = "コメント挿入"
        Me.コメント挿入.Text = "コメント挿入..."
        '
        '単語挿入
        '
        Me.単語挿入.Name = "単語挿入"
        Me.単語挿入.Text = "単語挿入..."
        '
        '試合番号設定
        '
        Me.試合番号設定.Name = "試合番号設定"
        Me.試合番号設定.Text = "試合番号..."
        '
        '試合進行予定
        '
        Me.試合進行予定.Name = "試合進行予定"
        Me.試合進行予定.Text = "試合進行予定..."
        '
        '決定戦メニュー
        '
        Me.決定戦メニュー.Name = "決定戦メニュー"
        Me.決定戦メニュー.Text = "決定戦"
        '
        '挿入
        '
        Me.挿入.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コメント挿入, Me.単語挿入, Me.試合番号設定, Me.試合進行予定, Me.決定戦メニュー})
        Me.挿入.Name = "挿入"
        Me.挿入.Text = "挿入(&I)"
        '
        '表示倍率
        '
        Me.表示倍率.Name = "表示倍率"
        Me.表示倍率.Text = "表示倍率"
        '
        '決勝戦の所属を表示
        '
        Me.決勝戦の所属を表示.Name = "決勝戦の所属を表示"
        Me.決勝戦の所属を表示.Text = "決勝戦の所属を表示"
        '
        '試合番号を表示
        '
        Me.試合番号を表示.Name = "試合番号を表示"
        Me.試合番号を表示.Text = "試合番号を表示"
        '
        '試合進行予定を表示
        '
        Me.試合進行予定を表示.Name = "試合進行予定を表示"
        Me.試合進行予定を表示.Text = "試合進行予定を表示"
        '
        '棄権者の字消
        '
        Me.棄権者の字消.Name = "棄権者の字消"
        Me.棄権者の字消.Text = "棄権者の字消"
        '
        '勝ち上りチーム表示
        '
        Me.勝ち上りチーム表示.Name = "勝ち上りチーム表示"
        Me.勝ち上りチーム表示.Text = "勝ち上りチーム表示"
        '
        '表示
        '
        Me.表示.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.表示倍率, Me.ToolStripSeparator7, Me.決勝戦の所属を表示, Me.試合番号を表示, Me.試合進行予定を表示, Me.棄権者の字消, Me.勝ち上りチーム表示})
        Me.表示.Name = "表示"
        Me.表示.Text = "表示(&V)"
        '
        'バージョン情報
        '
        Me.バージョン情報.Name = "バージョン情報"
        Me.バージョン情報.Text = "バージョン情報..."
        '
        '解除キーの入力
        '
        Me.解除キーの入力.Name = "解除キーの入力"
        Me.解除キーの入力.Text = "解除キーの入力..."
        '
        'ヘルプ
        '
        Me.ヘルプ.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.バージョン情報, Me.解除キーの入力})
        Me.ヘルプ.Name = "ヘルプ"
        Me.ヘルプ.Text = "ヘルプ(&H)"
        '
        'CmdOpn
        '
        Me.CmdOpn.AutoSize = True
        Me.CmdOpn.Name = "CmdOpn"
        Me.CmdOpn.TabIndex = 0
        Me.CmdOpn.Text = "開く"
        Me.CmdOpn.UseVisualStyleBackColor = True
        '
        'Cmd基本
        '
        Me.Cmd基本.AutoSize = True
        Me.Cmd基本.Name = "Cmd基本"
        Me.Cmd基本.TabIndex = 1
        Me.Cmd基本.Text = "基本設定"
        Me.Cmd基本.UseVisualStyleBackColor = True
        '
        'Cmd罫線
        '
        Me.Cmd罫線.AutoSize = True
        Me.Cmd罫線.Name = "Cmd罫線"
        Me.Cmd罫線.TabIndex = 2
        Me.Cmd罫線.Text = "罫線自動"
        Me.Cmd罫線.UseVisualStyleBackColor = True
        '
        'Cmd選手
        '
        Me.Cmd選手.AutoSize = True
        Me.Cmd選手.Name = "Cmd選手"
        Me.Cmd選手.TabIndex = 3
        Me.Cmd選手.Text = "選手入力"
        Me.Cmd選手.UseVisualStyleBackColor = True
        '
        'Cmd結果
        '
        Me.Cmd結果.AutoSize = True
        Me.Cmd結果.Name = "Cmd結果"
        Me.Cmd結果.TabIndex = 4
        Me.Cmd結果.Text = "試合結果"
        Me.Cmd結果.UseVisualStyleBackColor = True
        '
        'CmdUndo
        '
        Me.CmdUndo.AutoSize = True
        Me.CmdUndo.Name = "CmdUndo"
        Me.CmdUndo.TabIndex = 5
        Me.CmdUndo.Text = "元に戻す"
        Me.CmdUndo.UseVisualStyleBackColor = True
        '
        'CmdRedo
        '
        Me.CmdRedo.AutoSize = True
        Me.CmdRedo.Name = "CmdRedo"
        Me.CmdRedo.TabIndex = 6
        Me.CmdRedo.Text = "やり直し"
        Me.CmdRedo.UseVisualStyleBackColor = True
        '
        'CmdPrev
        '
        Me.CmdPrev.AutoSize = True
        Me.CmdPrev.Name = "CmdPrev"
        Me.CmdPrev.TabIndex = 8
        Me.CmdPrev.Text = "◀"
        Me.CmdPrev.UseVisualStyleBackColor = True
        '
        'CmdNext
        '
        Me.CmdNext.AutoSize = True
        Me.CmdNext.Name = "CmdNext"
        Me.CmdNext.TabIndex = 10
        Me.CmdNext.Text = "▶"
        Me.CmdNext.UseVisualStyleBackColor = True
        '
        'CmdNewPage
        '
        Me.CmdNewPage.AutoSize = True
        Me.CmdNewPage.Name = "CmdNewPage"
        Me.CmdNewPage.TabIndex = 11
        Me.CmdNewPage.Text = "ページ追加"
        Me.CmdNewPage.UseVisualStyleBackColor = True
        '
        'CmdPageDelete
        '
        Me.CmdPageDelete.AutoSize = True
        Me.CmdPageDelete.Name = "CmdPageDelete"
        Me.CmdPageDelete.TabIndex = 12
        Me.CmdPageDelete.Text = "ページ削除"
        Me.CmdPageDelete.UseVisualStyleBackColor = True
        '
        'ボタン欄
        '
        Me.ボタン欄.AutoSize = True
        Me.ボタン欄.Controls.AddRange(New System.Windows.Forms.Control() {Me.CmdOpn, Me.Cmd基本, Me.Cmd罫線, Me.Cmd選手, Me.Cmd結果, Me.CmdUndo, Me.CmdRedo, Me.CmbPage, Me.CmdPrev, Me.CmdNext, Me.CmdNewPage, Me.CmdPageDelete})
        Me.ボタン欄.Dock = System.Windows.Forms.DockStyle.Top
        Me.ボタン欄.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.ボタン欄.Name = "ボタン欄"
        '
        'CmbPage
        '
        Me.CmbPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPage.Name = "CmbPage"
        Me.CmbPage.Size = New System.Drawing.Size(90, 27)
        Me.CmbPage.TabIndex = 9
        '
        '用紙枠
        '
        Me.用紙枠.AutoScroll = True
        Me.用紙枠.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.用紙枠.Controls.Add(Me.用紙)
        Me.用紙枠.Dock = System.Windows.Forms.DockStyle.Fill
        Me.用紙枠.Name = "用紙枠"
        '
        '用紙
        '
        Me.用紙.BackColor = System.Drawing.Color.White
        Me.用紙.Location = New System.Drawing.Point(0, 0)
        Me.用紙.Name = "用紙"
        Me.用紙.Size = New System.Drawing.Size(794, 1123)
        Me.用紙.TabStop = True
        '
        'Base
        '
        Me.Base.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.5!)
        Me.Base.ForeColor = System.Drawing.Color.Black
        Me.Base.Name = "Base"
        Me.Base.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.座標})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        '座標
        '
        Me.座標.Name = "座標"
        Me.座標.Spring = True
        Me.座標.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CommonDialog1Open
        '
        Me.CommonDialog1Open.Filter = "トーナメントファイル (*.tor;*.tmt)|*.tor;*.tmt|すべてのファイル (*.*)|*.*"
        '
        'CommonDialog1Save
        '
        Me.CommonDialog1Save.DefaultExt = "tor"
        Me.CommonDialog1Save.Filter = "トーナメントファイル (*.tor)|*.tor"
        '
        '四角, 四角3 (サイズ変更ハンドル), Rate (表示倍率), 決定戦
        '
        Dim i As Short
        For i = 1 To 8
            Me.四角(i) = New System.Windows.Forms.Label()
            Me.四角(i).BackColor = System.Drawing.Color.Black
            Me.四角(i).Size = New System.Drawing.Size(7, 7)
            Me.四角(i).Visible = False
            Me.四角3(i) = New System.Windows.Forms.Label()
            Me.四角3(i).BackColor = System.Drawing.Color.Blue
            Me.四角3(i).Size = New System.Drawing.Size(7, 7)
            Me.四角3(i).Visible = False
            Me.用紙.Controls.Add(Me.四角(i))
            Me.用紙.Controls.Add(Me.四角3(i))
        Next
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(1000, 720)
        Me.Controls.Add(Me.用紙枠)
        Me.Controls.Add(Me.ボタン欄)
        Me.Controls.Add(Me.Base)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "トーナメント"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ボタン欄.ResumeLayout(False)
        Me.ボタン欄.PerformLayout()
        Me.用紙枠.ResumeLayout(False)
        CType(Me.用紙, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイル As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新規 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 開く As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上書き保存 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 名前を付けて保存 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 印刷 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents リーグ戦 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 対戦票出力 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 対戦一覧出力 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 編集 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 検索 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 枠コピー As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 枠貼付 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 一括削除 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 枠追加 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 用紙設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 罫線自動の設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ワンクリック罫線の設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 勝ち上りチーム設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 書式 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 枠のサイズ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents やぐら幅 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 位置調整 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 得点詳細の行間 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents フォント As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 線種 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Boxプロパティ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 挿入 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents コメント挿入 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 単語挿入 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 試合番号設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 試合進行予定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 決定戦メニュー As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表示 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表示倍率 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 決勝戦の所属を表示 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 試合番号を表示 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 試合進行予定を表示 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 棄権者の字消 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 勝ち上りチーム表示 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 解除キーの入力 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmdOpn As System.Windows.Forms.Button
    Friend WithEvents Cmd基本 As System.Windows.Forms.Button
    Friend WithEvents Cmd罫線 As System.Windows.Forms.Button
    Friend WithEvents Cmd選手 As System.Windows.Forms.Button
    Friend WithEvents Cmd結果 As System.Windows.Forms.Button
    Friend WithEvents CmdUndo As System.Windows.Forms.Button
    Friend WithEvents CmdRedo As System.Windows.Forms.Button
    Friend WithEvents CmdPrev As System.Windows.Forms.Button
    Friend WithEvents CmdNext As System.Windows.Forms.Button
    Friend WithEvents CmdNewPage As System.Windows.Forms.Button
    Friend WithEvents CmdPageDelete As System.Windows.Forms.Button
    Friend WithEvents ボタン欄 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CmbPage As System.Windows.Forms.ComboBox
    Friend WithEvents 用紙枠 As System.Windows.Forms.Panel
    Friend WithEvents 用紙 As System.Windows.Forms.PictureBox
    Friend WithEvents Base As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents 座標 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CommonDialog1Color As System.Windows.Forms.ColorDialog
    Friend WithEvents CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public 四角(8) As System.Windows.Forms.Label
    Public 四角3(8) As System.Windows.Forms.Label
    Public Rate() As System.Windows.Forms.ToolStripMenuItem
    Public 決定戦() As System.Windows.Forms.ToolStripMenuItem
    Public Pic() As System.Windows.Forms.PictureBox
End Class
