Imports System.Data
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.IO

Partial Friend Class FormR
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Slots 1 to 6 of TxtIX, Cmddel and Ip stand for No, name, affiliation, seed, other and team
	''' members, in the order of labels (1) to (6).
	''' </summary>
	Dim col As Short 'ColNo
	Dim FilePath As String 'ファイルパス
	Dim cKaku As String '拡張子
	Dim DirName As String 'ディレクトリ名

	Dim LinkConnect As String '接続文字
	Dim selectName As String '選択テーブル名
	''' <summary>
	''' query is built in GridPrev for the selected table or sheet and reused by Field_import.
	''' </summary>
	Dim query As String      'Query文

	''' <summary>
	''' MIDASHI holds one heading per preview grid column, indexed like the grid columns.
	''' </summary>
	Dim MIDASHI() As String '選手名
	''' <summary>
	''' ngyo holds the 1-based record numbers to skip; element 0 is unused.
	''' </summary>
	Dim ngyo() As Short 'インポート しない行

	Dim OpenOk As Boolean
	Dim Cmddel() As System.Windows.Forms.Button 'CmdDel 割り当て
	Dim TxtIX() As System.Windows.Forms.TextBox 'TxtIX 割り当て
	Dim OriginalText As String

	Private Sub FormR_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		Dim i As Short

		コントロール配列セット()

		' The dialog opens to the right of the main form when it fits on the primary screen, and
		' otherwise against the screen's right edge.
		If F7_TOP + F7_HEIGHT <= Screen.PrimaryScreen.Bounds.Height Then
			Me.Top = F7_TOP
		Else
			Me.Top = 0
		End If
		If F7_LEFT + F7_WIDTH + Me.Width <= Screen.PrimaryScreen.Bounds.Width Then
			Me.Left = F7_LEFT + F7_WIDTH
		Else
			Me.Left = Screen.PrimaryScreen.Bounds.Width - Me.Width
		End If

		' File selection runs first. On Cancel it closes the form and leaves OpenOk False, so the
		' setup below is skipped.
		CmdFileSelect_Click(Sender, e)
		If OpenOk = False Then
			Exit Sub
		End If

		If Sv.Fdir(5) <> "" Then
			If My.Computer.FileSystem.DirectoryExists(Sv.Fdir(5)) = True Then
			End If
		End If

		' This runs after the file has been chosen and any preview built, so the saved values
		' replace what the preview step put into these boxes.
		NextCheck.Checked = Sv.NextFlg
		NoImp.Text = Sv.Nogyo
		For i = 1 To 6
			TxtIX(i).Text = Ip(i).kmkstr
		Next i

		配列のイベントセット()

	End Sub

	Private Sub コントロール配列セット()
		On Error Resume Next

		' The arrays are sized 6 so indexes 1 to 6 match the control suffixes; element 0 is
		' unused.
		ReDim Cmddel(6)
		Cmddel(1) = _Cmddel_1
		Cmddel(2) = _Cmddel_2
		Cmddel(3) = _Cmddel_3
		Cmddel(4) = _Cmddel_4
		Cmddel(5) = _Cmddel_5
		Cmddel(6) = _Cmddel_6

		ReDim TxtIX(6)
		TxtIX(1) = _TxtIX_1
		TxtIX(2) = _TxtIX_2
		TxtIX(3) = _TxtIX_3
		TxtIX(4) = _TxtIX_4
		TxtIX(5) = _TxtIX_5
		TxtIX(6) = _TxtIX_6

	End Sub

	Private Sub 配列のイベントセット()

		Dim i As Short

		For i = 1 To 6
			AddHandler Cmddel(i).Click, New System.EventHandler(AddressOf CmdDel_Click)
			AddHandler TxtIX(i).DragDrop, AddressOf TxtIX_DragDrop
		Next i

	End Sub

	Private Sub CmdDel_Click(
ByVal eventSender As System.Object,
ByVal eventArgs As System.EventArgs)
		On Error Resume Next

		Dim Index As Short
		' The slot index is taken from the _Cmddel_ suffix of the button name. Buttons and text
		' boxes share the numbers 1 to 6.
		Index = CShort(Replace(eventSender.Name, "_Cmddel_", ""))

		TxtIX(Index).Text = ""
		TxtIX(Index).Tag = ""
		' Ip is cleared as well, so the removed mapping is not saved or restored on the next
		' import.
		Ip(Index).kmkstr = ""
		CmdOkEnabled()
	End Sub

	Private Sub CmdFileSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFileSelect.Click

		On Error Resume Next
		Dim i As Short
		Dim FileName As String

		OpenOk = False

		Dim ofd As New OpenFileDialog
		FilePath = ""
		FileName = ""
		If IO.Directory.Exists(Sv.Fdir(5)) Then
			ofd.InitialDirectory = Sv.Fdir(5)
		End If
		ofd.Filter = "ｲﾝﾎﾟｰﾄﾌｧｲﾙ|*.mdb;*.mde;*.accdb;*.accde;*.xls;*.xlsx;*.txt;*.csv"
		ofd.FilterIndex = 2
		ofd.Title = "開くファイルを選択してください"
		ofd.RestoreDirectory = True
		ofd.CheckFileExists = True
		ofd.CheckPathExists = True

		'ダイアログを表示する
		If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			'OKボタンがクリックされたとき、選択されたファイル名を表示
			Sv.Fdir(5) = ofd.FileName
			FilePath = ofd.FileName
			DirName = IO.Path.GetDirectoryName(FilePath) 'dirに選択されたファイル名の入ったディレクトリ名だけが入る
			FileName = System.IO.Path.GetFileName(FilePath)
		Else
			ofd.Dispose()
			' Cancelling the file dialog closes the whole import dialog.
			Me.Close()
			Exit Sub
		End If
		ofd.Dispose()

		If FilePath <> "" Then
			Me.Text = "選手インポート:" & FileName
		End If

		Label3.Text = ""
		List1.Items.Clear()
		List1.Enabled = False
		List1.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(224, 224, 224))
		StatusStrip1.Text = ""
		LinkConnect = ""
		selectName = ""
		query = ""
		cKaku = ""
		' MIDASHI stays Nothing until MIDASHI_SET runs for the new file.
		Erase MIDASHI

		For i = 1 To 6
			TxtIX(i).Text = ""
		Next i

		Check1.Visible = False
		MGyo.Visible = False
		Check1.Checked = True
		MGyo.Text = "1"
		Check1.Text = "見出しを　　　　行目とする"
		NoImp.Text = ""

		cKaku = ClassKaku(FilePath)
		If cKaku <> "" Then
			Select Case cKaku
				Case "mdb"
					Check1.Visible = False
					MGyo.Visible = False

					' Access sources use field names as headings, so the heading-row controls stay
					' hidden.
					LinkConnect = "Provider=Microsoft.ACE.OLEDB.16.0;Data Source=" & FilePath & ";Persist Security Info=False;"
					If LinkTable表示(LinkConnect) Then
						Label3.Text = "テーブルを選択して下さい"
					End If
				Case "xls"

					Me.Height = (DataGrid1.Top + DataGrid1.Height) + 80

					' With HDR=NO the first sheet row arrives as data, so the heading row is
					' chosen by the row-number box, the same as for text files. IMEX=1 reads
					' mixed-type columns as text.
					LinkConnect = "Provider=Microsoft.ACE.OLEDB.16.0;Data Source=" & FilePath & ";Extended Properties='Excel 12.0 Xml;HDR=NO;IMEX=1;'"
					If LinkTable表示(LinkConnect) Then
						Label3.Text = "シートを選択して下さい"
					End If

				Case "txt"
					FileName = System.IO.Path.GetFileName(FilePath)
					List1.Items.Add(FileName)
					GridPrev(FilePath, cKaku, LinkConnect)
				Case Else
					MsgBox("指定ファイルは読み込めません")
					Exit Sub
			End Select
		Else
			MsgBox("ファイル(" & FilePath & ")は読み込めません")
			Exit Sub
		End If

        OpenOk = True

        Select Case Err.Number
            Case 0
            Case 76
        End Select
        Err.Clear()

    End Sub

    Private Function LinkTable表示(ByVal LinkConnect As String) As Boolean
        On Error Resume Next

        LinkTable表示 = False
        List1.Enabled = False	'テーブル一覧有効 '一応--22/10/10
        List1.Items.Clear()

        ' 接続オブジェクトの作成
        Dim dtTable As DataTable
        Using oConn As New System.Data.OleDb.OleDbConnection(LinkConnect)
            ' 接続オープン
            oConn.Open()
            ' テーブル スキーマ情報のデータ テーブルを取得する()
            dtTable = oConn.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, Nothing)
            ' データベース内のテーブルのリストを作成
            For Each row As DataRow In dtTable.Rows
                ' Only entries of type TABLE are listed, so views and system tables are left out.
                If row("TABLE_TYPE").ToString = "TABLE" Then
                    Dim tableName As String = row("TABLE_NAME").ToString
                    ' Excel sheet names come back wrapped in quotes and ending in $; any name
                    ' still holding a $ after the ends are trimmed is left out, so only
                    ' whole-sheet entries are listed.
                    tableName = tableName.Trim("$"c, "#"c, "'"c)
                    If InStr(tableName, "$") = 0 Then
                        List1.Items.Add(tableName)
                    End If
                End If
            Next
            ' テーブル スキーマ情報のデータ テーブルを破棄する
            dtTable = Nothing
            '接続クローズ
            oConn.Close()
        End Using

        ' Any error while opening the source or reading its schema leaves the list empty and
        ' disabled.
        Select Case Err.Number
            Case 0
                LinkTable表示 = True
                List1.Enabled = True '一旦--22/10/10
                List1.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
            Case Else
                LinkTable表示 = False
                List1.Enabled = False
                List1.Items.Clear()
        End Select

    End Function

    '--------------------------  23/04/14 廃止（ModuleSample使用サンプル）
    Private Function LinkTable表示_old() As Boolean
        On Error Resume Next
        Dim dbsOri As Microsoft.Office.Interop.Access.Dao.Database
        Dim tdf As Microsoft.Office.Interop.Access.Dao.TableDef
        LinkTable表示_old = False
        List1.Enabled = False	'テーブル一覧有効 '一応--22/10/10
        List1.Items.Clear()
        dbsOri = DAODBEngine_definst.OpenDatabase(FilePath, Microsoft.Office.Interop.Access.Dao.DriverPromptEnum.dbDriverPrompt, True, LinkConnect)

        Select Case Err.Number
            Case 0
            Case Else
                MsgBox(Err.Description)
                Err.Clear()
                Exit Function
        End Select

        For Each tdf In dbsOri.TableDefs
            If tdf.Attributes = 0 Then 'ローカルテーブル
                List1.Items.Add(tdf.Name)
            End If
        Next

        dbsOri.Close()

        LinkTable表示_old = True
        List1.Enabled = True '一旦--22/10/10
        List1.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
    End Function

    Private Sub FormR_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Short
        ' A cancelled file choice closes the form before Load has put the saved values into its
        ' boxes, so they are left as they were. Otherwise saved mappings and skip rows are wiped on
        ' close and written back only when NextCheck is ticked.
        If Not OpenOk Then Exit Sub
        Sv.NextFlg = NextCheck.Checked
        Sv.Nogyo = ""
        For i = 1 To 6
            Ip(i).kmkstr = ""
        Next i
        If Sv.NextFlg Then
            Sv.Nogyo = NoImp.Text
            For i = 1 To 6
                Ip(i).kmkstr = TxtIX(i).Text
            Next i
        End If
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        On Error Resume Next
        GridPrev(FilePath, cKaku, LinkConnect)
    End Sub

    Private Sub TextRead(ByVal FilePath As String, ByRef sStr As String)
        On Error Resume Next


        Dim enc As System.Text.Encoding
        Dim bpos As Integer
        Dim blen As Integer

        ' バイト配列に読み込む
        Dim bytes As Byte() = System.IO.File.ReadAllBytes(FilePath)

        ' バイト配列に読み込む（ファイルが大きい場合）
        Dim fs = New System.IO.FileStream(FilePath, IO.FileMode.Open, IO.FileAccess.Read)
        fs.Read(bytes, 0, bytes.Length)
        fs.Close()

        ' ファイルが空の場合は、処理を抜ける
        If bytes.Length = 0 Then
            ' On an empty file sStr is left as the caller passed it in.
            Exit Sub
        End If

        ' 文字コードを判定
        bpos = 0
        enc = 文字コードの判別.GetCode(bytes, bpos)

        ' BOMを除いたデータに変換
        blen = enc.GetPreamble().Length
        ' bpos is set by GetCode. When it is non-zero the preamble is skipped: a 100-byte UTF-8
        ' file with a 3-byte BOM decodes bytes 3 to 99.
        If bpos = 0 Then
            sStr = enc.GetString(bytes)
        Else
            sStr = enc.GetString(bytes, blen, bytes.Length - blen)
        End If
        ' Lines of a Windows file end in CR LF; the splits on Chr(10) want LF alone.
        sStr = LineFeedUni(sStr)

        Dim matches As MatchCollection = Regex.Matches(sStr, """([^""]*)""")
        Dim group1Value As String
        Dim ReplaceStr As String
        For Each match As Match In matches
            ' Group1の値を取得
            group1Value = match.Groups(1).Value
            ' Line feeds inside a quoted field are swapped for the "@3#1$" marker so the later
            ' split on Chr(10) keeps a multi-line field in one record; GridPrev and Field_import
            ' turn the marker back into Chr(10), so all three places must use the same string.
            ReplaceStr = Replace(group1Value, Chr(10), "@3#1$")
            sStr = Replace(sStr, group1Value, ReplaceStr)
        Next match
    End Sub

    Private Sub GridPrev(ByVal FilePath As String, ByVal cKaku As String, ByVal LinkConnect As String)
        Dim tmp_str As String
        Dim sToken() As String

        '物理列ｶｳﾝﾀ
        Dim c As Short
        '表示列ｶｳﾝﾀ
        Dim cd As Short
        Dim r As Short '--22/10/10

        Dim sline As String = ""

        On Error Resume Next '22/10/10

        ' The form is disabled while the preview loads. On Error Resume Next lets execution reach
        ' the re-enable at the end even after a failure.
        Me.Enabled = False '22/10/10

        With DataGrid1
            .Visible = True
            .Enabled = False '--22/10/10'一旦False
            ' The DataSource is cleared first because a bound DataGridView does not allow
            ' Rows.Clear; this lets the text branch fill the grid by hand after an Excel or Access
            ' preview.
            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
            .ColumnHeadersVisible = False
            .RowHeadersVisible = True
            .CellBorderStyle = DataGridViewCellBorderStyle.Single

            r = 0
            Select Case cKaku
                Case "txt"
                    Frame2.Visible = True
                    Check1.Visible = True
                    MGyo.Visible = True
                    TextRead(FilePath, tmp_str)
                    Dim lines() As String = Split(tmp_str, Chr(10))
                    For c = CShort(LBound(lines)) To CShort(UBound(lines))
                        sline = lines(c)
                        sline = Replace(sline, Chr(34), "")
                        sline = Replace(sline, Chr(34), "")
                        sline = Replace(sline, "@3#1$", Chr(10))
                        '行を足しても列数を行単位でしか管理しないため行単位に各セルに値を入れる必要がある--22/10/10
                        .RowCount = r + 1
                        sToken = Split(sline, ",")
                        ' Columns only ever grow, to one more than the widest line so far: a line
                        ' of 4 tokens (UBound 3) makes at least 5 columns.
                        If UBound(sToken) + 2 > .ColumnCount Then
                            .ColumnCount = UBound(sToken) + 2
                        End If
                        For cd = CShort(LBound(sToken)) To CShort(UBound(sToken))
                            ' Empty tokens leave the cell as Nothing, which MIDASHI_SET reads back
                            ' as "".
                            If Nz(sToken(cd), "") <> "" Then
                                .Rows.Item(r).Cells(cd).Value = sToken(cd)
                            End If
                        Next cd
                        r += 1
                    Next c

                Case "xls"
                    Frame2.Visible = True
                    Check1.Visible = True
                    MGyo.Visible = True

                    selectName = List1.Text

                    Dim dt As New DataTable()
                    Using Connection As New OleDbConnection(LinkConnect)
                        Connection.Open()
                        ' LinkTable表示 trims the trailing $ from sheet names for display, so it is
                        ' added back here to address the worksheet.
                        query = String.Format("SELECT * FROM [{0}$]", selectName)
                        Using da As New OleDbDataAdapter(query, Connection)
                            da.Fill(dt)
                        End Using
                    End Using
                    .DataSource = dt
                    dt = Nothing

                Case "mdb"
                    Frame2.Visible = True
                    Check1.Visible = False
                    MGyo.Visible = False

                    selectName = List1.Text
                    Dim dt As New DataTable()
                    Using Connection As New OleDbConnection(LinkConnect)
                        Connection.Open()
                        query = "SELECT * FROM [" & selectName & "]"
                        Using da As New OleDbDataAdapter(query, Connection)
                            da.Fill(dt)
                        End Using
                    End Using
                    .DataSource = dt
                    c = 0
                    .ColumnHeadersVisible = True
                    ' Access previews use the field names as headings; MIDASHI_SET copies these
                    ' header texts for "mdb" and ignores the heading-row box.
                    For Each col As DataColumn In dt.Columns
                        .Columns(c).HeaderText = col.ColumnName
                        c += 1
                    Next
                    dt = Nothing

                Case Else
            End Select
            .Enabled = True
        End With

        Me.Label3.Text = ""
        ' Mappings are rebuilt for the new grid because column names and counts may have changed.
        KomokuAutoSet()

        CmdOkEnabled()
        Me.Enabled = True
        Me.Height = 530
    End Sub

    Private Sub MIDASHI_SET()
        On Error Resume Next

        Dim c As Short, cD As Short
        Dim TmpMidashi As String

        With DataGrid1
            If Check1.Checked Then
                If IsNumeric(MGyo.Text) Then
                    ' The row box is 1-based and grid rows are 0-based, so "1" reads headings from
                    ' row 0.
                    cD = CShort(MGyo.Text) - 1
                Else
                    cD = -1
                End If
            Else
                cD = -1
            End If
            ' MIDASHI has exactly one entry per grid column, and the index is the grid column
            ' index. It must be rebuilt whenever the grid's columns change.
            ReDim MIDASHI(.ColumnCount - 1)
            For c = 0 To .ColumnCount - 1
                Select Case cKaku
                    Case "mdb"
                        MIDASHI(c) = .Columns(c).HeaderText

                    Case "xls", "txt"

                        If cD >= 0 Then
                            With .Rows(cD).Cells(c)
                                TmpMidashi = Nz(.Value, "")
                            End With
                            MIDASHI(c) = Trim(TmpMidashi)
                        Else
                            ' Without a heading row, columns are named "1列目", "2列目" and so on.
                            ' OK_Click and Field_import parse these names back into column
                            ' numbers.
                            MIDASHI(c) = CStr(c + 1) & "列目"
                        End If

                    Case Else

                End Select
            Next c
        End With

    End Sub

    Private Sub KomokuAutoSet()
        On Error Resume Next

        Dim l As Short
        Dim c As Short
        Dim d As Short

        Dim bResult As Boolean
        Dim ImpStrs() As String
        Dim ColParts() As String 'インポートする列
        Dim MidashiStr As String = ""

        bResult = False

        For c = 1 To 6
            TxtIX(c).Text = ""
        Next c

        With DataGrid1
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

            MIDASHI_SET()

            If NextCheck.Checked Then
                For l = 1 To 6
                    If Ip(l).kmkstr <> "" Then
                        Ip(l).kmkstr = LineFeedUni(Ip(l).kmkstr)
                        ImpStrs = Split(Ip(l).kmkstr, vbLf)
                        For c = LBound(ImpStrs) To UBound(ImpStrs)
                            ' Saved "N列目" entries are kept when N is a positive number. Other
                            ' saved entries are kept only if they exactly match a heading of the
                            ' current file, and the rest are dropped.
                            If Microsoft.VisualBasic.Right(ImpStrs(c), 2) = "列目" Then
                                ColParts = ImpStrs(c).Split("列"c)
                                If IsNumeric(ColParts(0)) And ColParts(0) > 0 Then
                                    If TxtIX(l).Text <> "" Then
                                        TxtIX(l).Text &= vbCrLf
                                    End If
                                    TxtIX(l).Text &= ImpStrs(c)
                                    bResult = True
                                End If
                            Else
                                For d = 0 To .ColumnCount - 1
                                    If ImpStrs(c) = MIDASHI(d) Then
                                        If TxtIX(l).Text <> "" Then
                                            TxtIX(l).Text &= vbCrLf
                                        End If
                                        TxtIX(l).Text &= ImpStrs(c)
                                        bResult = True
                                        Exit For
                                    End If
                                Next d
                            End If
                        Next c
                    End If
                Next l
            End If

            ' bResult is set only if at least one saved entry survived. Otherwise mappings are
            ' guessed from heading keywords.
            If bResult Then
                If TxtIX(2).Text <> "" Then
                    Label3.Text = "この設定でOKの場合は「ｲﾝﾎﾟｰﾄ開始」を押して下さい。"
                    CmdOkEnabled()
                End If
            Else
                Dim MidashiTmp As String = ""
                Dim Komoku As Short
                Dim bFlag As Boolean
                bFlag = False
                For c = 0 To .ColumnCount - 1
                    Komoku = 0
                    Select Case MIDASHI(c)
                        Case "No", "NO", "no"
                            Komoku = 1
                            MidashiTmp &= "No "
                        Case "選手名", "名前", "氏名", "チーム名"
                            Komoku = 2
                            MidashiTmp &= "選手名 "
                            bFlag = True
                        Case "所属", "所属名", "団体", "団体名"
                            Komoku = 3
                            MidashiTmp &= "所属 "
                        Case "シード"
                            Komoku = 4
                            MidashiTmp &= "シード "
                        Case "その他"
                            Komoku = 5
                            MidashiTmp &= "その他 "
                        Case "団体選手"
                            Komoku = 6
                            MidashiTmp &= "団体選手 "
                        Case Else
                    End Select
                    If Komoku <> 0 Then
                        ' This assigns rather than appends, so when several columns match the same
                        ' keyword the last one wins.
                        TxtIX(Komoku).Text = MIDASHI(c)
                        Ip(Komoku).kmkstr = MIDASHI(c)
                    End If
                Next c
                If MidashiTmp <> "" Then
                    MidashiStr = MidashiTmp & "は自動設定済みです。" & Chr(10) &
                "この設定でOKの場合は「インポート開始」を押して下さい。"
                Else
                    MidashiStr = "見出しがない場合は、チェックをはずして下さい。" & Chr(10) &
                "選手名等には、インポートする「列」をドラックドロップﾟ"
                End If
                Label3.Text = MidashiStr
                CmdOkEnabled()
            End If

        End With

    End Sub

    Private Sub CmdOkEnabled()
        On Error Resume Next

        ' Import is allowed only when the name slot (2) has a mapping.
        If TxtIX(2).Text <> "" Then
            OK.Enabled = True
        Else
            OK.Enabled = False
        End If

    End Sub

    Private Sub Non_impRows(ByRef NoImp As String, ByRef ngyo() As Short)
        On Error Resume Next
        Dim c As Short
        Dim i As Short
        Dim loopcnt As Short
        Dim Sgyo() As String
        Dim Tmpngyo() As String

        Erase ngyo
        ' Element 0 is never used. Lookups start at 1, so an empty skip text leaves only ngyo(0),
        ' and ImpJudge's loop does not run.
        ReDim ngyo(0)
        loopcnt = 0

        If NoImp = "" Then
            Exit Sub
        End If
        ' loopcnt= 最後に入っているngyoの連番 基本 loopcnt= ngyo x:Xをuboundし1を加えたもの


        Sgyo = NoImp.Split(","c)
        For i = LBound(Sgyo) To UBound(Sgyo)
            If Sgyo(i) <> "" Then
                Tmpngyo = Sgyo(i).Split("-"c)
                ' "2-5,7" gives ngyo = {0,2,3,4,5,7}. A single "7" has equal lower and upper
                ' bounds, so it loops once. "5-2" adds nothing because the For runs upward.
                For c = CShort(Tmpngyo(LBound(Tmpngyo))) To CShort(Tmpngyo(UBound(Tmpngyo)))
                    loopcnt += 1
                    ReDim Preserve ngyo(loopcnt)
                    ngyo(loopcnt) = c
                Next c
            End If
        Next i
    End Sub

    Public Function ClassKaku(ByVal FilePath As String) As String
        On Error Resume Next
        Dim tmp As String
        Dim Kaku As Object
        Kaku = ""
        tmp = Replace(System.IO.Path.GetExtension(FilePath), Chr(46), "")
        ' The extension is compared in lower case with its dot removed. Any other extension
        ' returns "".
        Select Case LCase(tmp)
            Case "mdb", "mde", "accdb", "accde"
                Kaku = "mdb"
            Case "xls", "xlsx"
                Kaku = "xls"
            Case "txt", "csv"
                Kaku = "txt"
            Case Else
        End Select

        ClassKaku = Kaku
    End Function

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        On Error Resume Next

        Dim p As Short
        Dim c As Short
        Dim r As Short
        Dim bFlag As Boolean
        Dim TmpArray() As String
        Dim NGArray() As String

        If TxtIX(2).Text = "" Then
            MsgBox(" 選手名の入力がありません")
            Exit Sub
        End If

        For c = 1 To 6
            If TxtIX(c).Text <> "" Then
                NGArray = Split(TxtIX(c).Text, vbCrLf)
                For p = LBound(NGArray) To UBound(NGArray)
                    If InStr(NGArray(p), "列目") > 0 Then
                        TmpArray = NGArray(p).Split("列"c)
                        ' "N列目" entries are checked only against the grid's column count. Heading
                        ' entries must match MIDASHI exactly.
                        If CShort(TmpArray(0)) < 0 Or CShort(TmpArray(0)) > DataGrid1.ColumnCount Then
                            MsgBox(TxtIX(c).Text & "が存在しません")
                            Exit Sub
                        End If
                    Else
                        With DataGrid1
                            bFlag = False
                            For r = 0 To .ColumnCount - 1
                                If MIDASHI(r) = NGArray(p) Then
                                    bFlag = True
                                    Exit For
                                End If
                            Next r
                            If bFlag = False Then
                                MsgBox(NGArray(p) & "の見出しが存在しません")
                                Exit Sub
                            End If
                        End With
                    End If
                Next p
            End If
        Next c

        Call Non_impRows(NoImp.Text, ngyo)

        Call Field_import()

        Form7.ID_Renum()
        If Form7.NameGrid.RowCount > 2 Then
            Form7.StatusBar_Set(2)
        Else
            Form7.StatusBar_Set(1)
        End If

        ' The number labels in Txt1 are refreshed only when no number column was mapped.
        If TxtIX(1).Text = "" Then
            For c = 1 To admin.Tcnt(1)
                With Txt1(c)
                    If .Wx = ix Then
                        Select Case .kind
                            Case "NI"
                                .Visible = IIf(wk(ix).XNoPrv, "0", "1")
                                .Text = CType(Txt1(c).No, String)
                        End Select
                    End If
                End With
            Next c
        End If
        Form7.NoFlg = Form7.No有無()

        Call Form7.GridSave("データインポート")
        Call TmpSave("データインポート", True)

        ' The dialog is hidden rather than closed, so FormClosed and its save of the settings do
        ' not run here.
        Me.Visible = False

    End Sub

    Private Sub Field_import_old()

        On Error Resume Next
        Dim Darry(6) As String
        Dim c As Short
        Dim Cn As Short
        Dim i As Short

        Dim Num As Short
        Dim c_S As Short
        Dim n As Short
        Dim tmp_str As String
        Dim ImpStrs() As String
        Dim ImpStr() As String
        Dim r As Short
        Dim blnjudge As Boolean
        Dim ConvSet() As String
        Dim idx As Short

        Me.Enabled = False

        With DataGrid1
            For c = 1 To 6 'i
                Darry(c) = ""
                If TxtIX(c).Text <> "" Then
                    ImpStrs = Split(TxtIX(c).Text, vbCrLf)
                    For n = LBound(ImpStrs) To UBound(ImpStrs)
                        '列指定の場合
                        If InStr(ImpStrs(n), "列目") > 0 Then
                            ImpStr = ImpStrs(n).Split("列"c)
                            If IsNumeric(ImpStr(0)) Then
                                If CDbl(ImpStr(0)) >= 1 Then
                                    If Darry(c) <> "" Then
                                        Darry(c) += ","
                                    End If
                                    Darry(c) += CStr(CDbl(ImpStr(0)) - 1)
                                End If
                            End If
                        Else
                            '見出し指定の場合
                            For Cn = 0 To .ColumnCount - 1
                                If ImpStrs(n) = MIDASHI(Cn) Then
                                    If Darry(c) <> "" Then
                                        Darry(c) += ","
                                    End If
                                    Darry(c) += CStr(Cn)
                                    Exit For
                                End If
                            Next Cn
                        End If
                    Next n
                End If
            Next c
        End With

        '**************************CSV MDB後 変更箇所*******************
        With Form7.NameGrid
            'インポートする挿入箇所//c_S--------------------
            cKaku = ClassKaku(FilePath)
            c_S = .RowCount - 1

            Num = 0

            Dim dt As New Data.DataTable()
            Using Connection As New OleDbConnection(LinkConnect)
                Connection.Open()
                Using da As New OleDbDataAdapter(query, Connection)
                    da.Fill(dt)
                End Using
            End Using
            For Each dr As DataRow In dt.Rows
                'インポートしているレコードをカウント
                Num = CShort(Num + 1)
                '除外レコード
                If ImpJudge(Num, cKaku) Then
                    .Rows.Add()
                    blnjudge = False
                    For i = 1 To 6 'l To 6
                        If Darry(i) <> "" Then
                            ConvSet = Darry(i).Split(","c)
                            tmp_str = ""
                            '連結インポートの場合
                            For r = LBound(ConvSet) To UBound(ConvSet)
                                If IsNumeric(ConvSet(r)) Then
                                    idx = CShort(ConvSet(r))
                                    If tmp_str <> "" Then
                                        tmp_str = tmp_str & Chr(10)
                                    End If
                                    tmp_str = tmp_str & dr.Item(dt.Columns(idx)).ToString()
                                    If tmp_str <> "" Then
                                        blnjudge = True
                                    End If
                                End If
                            Next r
                            .Item(i, c_S).Value = tmp_str
                        End If
                    Next i

                    'レコード出力
                    If blnjudge = True Then
                        c_S = CShort(c_S + 1)
                    Else
                        .Rows.RemoveAt(c_S)
                    End If
                End If
            Next dr

        End With

        Me.Enabled = True

    End Sub

    Private Sub Field_import()

        Dim tmp_str As String

        On Error Resume Next
        Dim Darry(6) As String
        Dim c As Short
        Dim Cn As Short
        Dim i As Short
        Dim idxW As Short
        Dim HsStr As String = ""
        Dim WkLine As String

        Dim c_S As Short
        Dim n As Short
        Dim ImpStrs() As String
        Dim ImpStr() As String
        Dim r As Short
        Dim blnjudge As Boolean
        Dim ConvSet() As String
        Dim idx As Short

        Dim sToken() As String

        Me.Enabled = False

        With DataGrid1
            For c = 1 To 6 'i
                Darry(c) = ""
                If TxtIX(c).Text <> "" Then
                    ImpStrs = Split(TxtIX(c).Text, vbCrLf)
                    For n = LBound(ImpStrs) To UBound(ImpStrs)
                        '列指定の場合
                        If InStr(ImpStrs(n), "列目") > 0 Then
                            ImpStr = ImpStrs(n).Split("列"c)
                            If IsNumeric(ImpStr(0)) Then
                                If CDbl(ImpStr(0)) >= 1 Then
                                    If Darry(c) <> "" Then
                                        Darry(c) += ","
                                    End If
                                    ' Darry(c) holds comma-separated 0-based column indexes. If
                                    ' "2列目" is dropped on the name box together with 氏名 in the
                                    ' fourth column, Darry(2) becomes "1,3".
                                    Darry(c) += CStr(CDbl(ImpStr(0)) - 1)
                                End If
                            End If
                        Else
                            '見出し指定の場合
                            For Cn = 0 To .ColumnCount - 1
                                If ImpStrs(n) = MIDASHI(Cn) Then
                                    If Darry(c) <> "" Then
                                        Darry(c) += ","
                                    End If
                                    Darry(c) += CStr(CShort(Cn))
                                    Exit For
                                End If
                            Next Cn
                        End If
                    Next n
                End If
            Next c
        End With

        '**************************CSV MDB後 変更箇所*******************
        With Form7.NameGrid
            'インポートする挿入箇所//c_S--------------------
            cKaku = ClassKaku(FilePath)
            ' c_S is the entry-grid row each record is written into. It moves on only when the
            ' record produced a value; otherwise that row is removed again so the next record
            ' reuses the slot.
            c_S = CShort(.RowCount - 1)

            idxW = 0

            Select Case cKaku
                Case "txt"
                    TextRead(FilePath, tmp_str)
                    Dim lines() As String = Split(tmp_str, Chr(10))
                    For n = CShort(LBound(lines)) To CShort(UBound(lines))
                        WkLine = lines(n)

                        'インポートされるレコードをカウント
                        idxW = idxW + 1
                        ' An empty line, such as the one after a trailing line feed, still uses up
                        ' a record number but adds no row.
                        If WkLine <> "" Then
                            '除外レコード
                            If ImpJudge(idxW, cKaku) Then
                                .Rows.Add() 'CSV MDB後
                                WkLine = Replace(WkLine, Chr(34), "")
                                WkLine = Replace(WkLine, Chr(34), "")
                                WkLine = Replace(WkLine, "@3#1$", Chr(10))
                                sToken = WkLine.Split(","c)
                                blnjudge = False
                                For i = 1 To 6
                                    If Darry(i) <> "" Then
                                        ConvSet = Darry(i).Split(","c)
                                        HsStr = ""
                                        '連結インポートの場合
                                        For r = LBound(ConvSet) To UBound(ConvSet)
                                            If IsNumeric(ConvSet(r)) Then
                                                ' Mapped columns beyond the tokens of the current
                                                ' line are ignored for that line.
                                                If CShort(ConvSet(r)) <= UBound(sToken) Then
                                                    idx = CShort(ConvSet(r))
                                                    If sToken(idx) <> "" Then
                                                        If HsStr <> "" Then
                                                            HsStr = HsStr & Chr(10)
                                                        End If
                                                        ' Values from several mapped columns are joined with
                                                        ' Chr(10) into one cell of the entry grid.
                                                        HsStr = HsStr & sToken(idx)
                                                        blnjudge = True
                                                    End If
                                                End If
                                            End If
                                        Next r
                                        .Item(i, c_S).Value = HsStr
                                    End If
                                Next i

                                'レコード出力
                                If blnjudge = True Then
                                    c_S += CShort(1)
                                Else
                                    .Rows.RemoveAt(c_S)
                                End If

                            End If
                        End If
                    Next n


                Case "xls", "mdb"

                    Dim dt As New Data.DataTable()
                    Using Connection As New OleDbConnection(LinkConnect)
                        Connection.Open()
                        ' query is the statement GridPrev built for the selected table or sheet,
                        ' so the import reads the same source as the preview; it stays empty until
                        ' a list entry has been chosen.
                        Using da As New OleDbDataAdapter(query, Connection)
                            da.Fill(dt)
                        End Using
                    End Using
                    For Each dr As DataRow In dt.Rows
                        'インポートされるレコードをカウント
                        idxW = idxW + 1
                        '除外レコード
                        If ImpJudge(idxW, cKaku) Then
                            .Rows.Add() 'CSV MDB後
                            blnjudge = False
                            For i = 1 To 6 'l To 6
                                If Darry(i) <> "" Then
                                    ConvSet = Darry(i).Split(","c)
                                    tmp_str = ""
                                    '連結インポートの場合
                                    For r = LBound(ConvSet) To UBound(ConvSet)
                                        If IsNumeric(ConvSet(r)) Then
                                            idx = CShort(ConvSet(r))
                                            If tmp_str <> "" Then
                                                tmp_str = tmp_str & Chr(10)
                                            End If
                                            tmp_str = tmp_str & dr.Item(dt.Columns(idx)).ToString()
                                            ' Unlike the text branch, this keeps the record even
                                            ' when the cell text is empty, so a table or sheet
                                            ' record whose mapped cells are all blank is still
                                            ' appended.
                                            blnjudge = True
                                        End If
                                    Next r
                                    .Item(i, c_S).Value = tmp_str
                                End If
                            Next i

                            'レコード出力
                            If blnjudge = True Then
                                c_S += CShort(1)
                            Else
                                .Rows.RemoveAt(c_S)
                            End If
                        End If
                    Next dr
                Case Else
            End Select

        End With

        Me.Enabled = True

    End Sub

    Private Function ImpJudge(ByRef c As Short, ByVal cKaku As String) As Boolean
        On Error Resume Next
        Dim idx As Short
        Dim ngs As Short
        ngs = 0
        ImpJudge = True

        ' The heading row is excluded by its 1-based record number from the row box. It is checked
        ' before the skip list. An Access table's headings are its field names, not a record.
        If Check1.Checked And cKaku <> "mdb" Then
            If IsNumeric(MGyo.Text) Then
                ngs = CShort(MGyo.Text)
            End If
            If ngs <> 0 Then
                If ngs = c Then
                    ImpJudge = False
                    Exit Function
                End If
            End If
        End If

        For idx = 1 To UBound(ngyo)
            If c = ngyo(idx) Then
                ImpJudge = False
                Exit For
            End If
        Next idx
    End Function

    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
        On Error Resume Next
        Dim v As String
        Dim i As Short

        ' Changing the heading choice renames every column, so existing mappings no longer apply
        ' and are cleared.
        For i = 1 To 6
            TxtIX(i).Text = ""
        Next i

        If Check1.Checked Then
            MGyo.Visible = True
            Check1.Text = "見出しを　　　　行目とする"
            v = Nz(MGyo.Text, "0")
            If v = "0" Then
                MGyo.Text = "1"
            End If
        Else
            MGyo.Visible = False
            Check1.Text = "見出しは、なしとする"
            MGyo.Text = "0"
        End If
        ' With a heading row, the mappings are guessed again. Without one, only the "N列目" names
        ' are rebuilt, and the slots stay empty after the clear above.
        If Check1.Checked AndAlso IsNumeric(MGyo.Text) Then
            KomokuAutoSet()
        Else
            MIDASHI_SET()
        End If
    End Sub

    Private Sub TxtIX_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _TxtIX_6.DragEnter, _TxtIX_5.DragEnter, _TxtIX_4.DragEnter, _TxtIX_3.DragEnter, _TxtIX_2.DragEnter, _TxtIX_1.DragEnter, DataGrid1.DragOver, MyBase.DragOver
        On Error Resume Next

        ' Only string data, the column names dragged from the grid, is accepted.
        If e.Data.GetDataPresent(GetType(String)) Then
            'ドロップされたデータが文字列ならドロップを受け付ける
            e.Effect = DragDropEffects.Copy
        Else
            'それ以外は受け付けない
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub TxtIX_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        On Error Resume Next
        Dim TxtWk As String
        Dim Index As Short

        TxtWk = e.Data.GetData(GetType(String))

        ' The slot index comes from the control name's suffix, so renaming a _TxtIX_ box breaks
        ' the mapping. Errors are swallowed by On Error Resume Next.
        Index = CShort(Replace(sender.Name, "_TxtIX_", ""))

        Select Case Index
            ' The number and seed slots take one column, so a drop replaces their contents. The
            ' other slots collect one column name per line, joined with CRLF, which Field_import
            ' and OK_Click split on.
            Case 1, 4
                TxtIX(Index).Text = TxtWk
            Case Else
                If TxtIX(Index).Text <> "" Then
                    TxtIX(Index).Text &= vbCrLf
                End If
                TxtIX(Index).Text &= TxtWk
        End Select

        Ip(Index).kmkstr = TxtIX(Index).Text

        System.Windows.Forms.Cursor.Current = Cursors.No
        OK.Enabled = True

    End Sub

    Private Sub DataGrid1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGrid1.CellPainting
        On Error Resume Next
        '行ヘッダーセル以外は処理をしない
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            'いったんデフォルトで描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描画する範囲を決定する
            '下のオブジェクトのプロパティを見て
            'セルの境界や文字が表示される位置を決定しています
            Dim indexRct As Rectangle = e.CellBounds

            indexRct.Inflate(-2, -2)

            '行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRct,
                e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            ' Handled stops the default painting from drawing over the number.
            e.Handled = True
        End If
    End Sub

    Private Sub DataGrid1_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGrid1.CellMouseDown
        On Error Resume Next
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            With DataGrid1
                Dim col As Integer = e.ColumnIndex
                If col >= 0 And col <= .ColumnCount - 1 Then
                    ' The drag carries the column's MIDASHI text, which is the value the slot
                    ' boxes store and the import matches against. A blank heading starts no drag.
                    Dim str As String = MIDASHI(col)
                    If str <> "" Then
                        .DoDragDrop(str, System.Windows.Forms.DragDropEffects.Copy)
                    End If
                End If
            End With
        Else
            System.Windows.Forms.Cursor.Current = Cursors.No
        End If
    End Sub

    Private Sub DataGrid1_GiveFeedback(sender As Object, e As GiveFeedbackEventArgs) Handles DataGrid1.GiveFeedback
        On Error Resume Next
        e.UseDefaultCursors = False 'デフォルトのカーソルは使用しない

        '//ドラッグ中のマウスカーソルの形を変更する
        If (e.Effect And DragDropEffects.Move) = DragDropEffects.Move Then
            System.Windows.Forms.Cursor.Current = DragIcon
        Else
            If (e.Effect And DragDropEffects.Copy) = DragDropEffects.Copy Then
                System.Windows.Forms.Cursor.Current = DragIcon
            Else
                If (e.Effect And DragDropEffects.Link) = DragDropEffects.Link Then
                    System.Windows.Forms.Cursor.Current = DragIcon
                Else
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                End If
            End If
        End If
    End Sub

    Private Sub MGyo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MGyo.KeyPress
        On Error Resume Next
        If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
            e.Handled = True
        Else
        End If
    End Sub

    Private Sub MGyo_Enter(sender As Object, e As EventArgs) Handles MGyo.Enter
        On Error Resume Next
        ' This keeps the last accepted value so an out-of-range entry can be undone in
        ' MGyo_TextChanged.
        OriginalText = MGyo.Text
    End Sub

    Private Sub MGyo_TextChanged(sender As Object, e As EventArgs) Handles MGyo.TextChanged
        On Error Resume Next

        Dim RowNo As Short
        Dim sotionTotal As Short

        With DataGrid1

            If .RowCount <= 0 Then
                Exit Sub
            End If

            sotionTotal = .RowCount - 1
            RowNo = CShort(MGyo.Text)

            ' The valid heading row range is 1 to RowCount-1; with 10 preview rows that is 1 to 9.
            ' While the heading box is ticked, a cleared box leaves RowNo at 0, so it is reported as
            ' out of range and the text is restored. Unticked, the box holds "0" for no heading.
            If Check1.Checked And (RowNo > sotionTotal Or RowNo <= 0) Then
                MsgBox("見出し行の位置がデータ行の範囲外です")
                ' Mono raises TextChanged again for an unchanged text, which would repeat the message.
                If MGyo.Text <> OriginalText Then MGyo.Text = OriginalText
                Exit Sub
            End If

            If Check1.Checked Then
                KomokuAutoSet()
            End If

        End With

    End Sub

End Class
