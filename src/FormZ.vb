' Imports a roster from an Excel workbook through DAO into NameGrid, then builds a tournament
' layout sized by the number of imported rows. CmdLeague_Click drives everything: it refuses a
' slot whose wk(ix).cnt is nonzero, reads the first user table named like "Sheet3", maps header
' cells to the FL labels and copies the data rows. It then fills the shared wtmp, where PageSet
' must set AllPg before the last slot ix2 is computed and FightAutoUpdt must set Fight before
' lcnt. Module-level routines then lay out slots ix0 to ix2 and refresh Form1. Every routine uses
' On Error Resume Next, so a failing statement is skipped silently.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports DAO = Microsoft.Office.Interop.Access.Dao


Friend Class FormZ
	Inherits System.Windows.Forms.Form

	Private Structure lgdt
        <VBFixedArray(5)> Dim val_Renamed() As String
	End Structure

	''' <summary>
	''' Header labels at indexes 1 to 6; index j also names the NameGrid column that the matching
	''' sheet column fills.
	''' </summary>
	Dim FL() As String
	Dim lg() As lgdt

    Public Label1() As System.Windows.Forms.Label

    Dim wkdt() As wkdt
    Dim wEt() As etdt
    ''' <summary>
    ''' Restores ChkSort from Sv before the user can import, so the saved sort choice reaches
    ''' SortSd.
    ''' </summary>
    Private Sub FormZ_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        Grid_Default(Me.NameGrid)
        Me.ChkSort.CheckState = Sv.ChkSort
        コントロール配列セット()
    End Sub
    ''' <summary>
    ''' Lets other code reach the four designer labels by index 0 to 3.
    ''' </summary>
    Private Sub コントロール配列セット()
        On Error Resume Next

        ReDim Label1(3)
        Me.Label1(0) = Me._Label1_0
        Me.Label1(1) = Me._Label1_1
        Me.Label1(2) = Me._Label1_2
        Me.Label1(3) = Me._Label1_3
    End Sub

    Private Sub CmdLeague_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLeague.Click
        Dim i, j, ii As Short
        Dim gyo As Boolean
        Dim Tmpfl As String, Strmsg As String

        Dim ix2 As Short
        Dim cidx() As Short

        Dim wdb As DAO.Database

        Dim tbl As DAO.TableDef
        Dim sheet As String
        Dim rec As DAO.Recordset
        Dim ix0 As Short
        Dim Reccnt As Short

        On Error Resume Next

        If wk(ix).cnt <> 0 Then
            MsgBox("指定の枠には既にトーナメントが作成されています" & vbLf & "新しい枠を追加するか、トーナメント表を削除して下さい")
            Exit Sub
        End If

        Erase cidx

        Tmpfl = DirectoryGet(Sv.Fdir(8))

        If System.IO.Directory.Exists(Tmpfl) = True Then
            Me.CommonDialog1Open.InitialDirectory = Tmpfl
        End If

        Me.CommonDialog1Open.Filter = "Excel|*.xls;*.xlsm;*.xlsx"

        If (Me.CommonDialog1Open.ShowDialog() <> System.Windows.Forms.DialogResult.OK) Then
            Exit Sub
        End If

        Sv.Fdir(8) = Me.CommonDialog1Open.FileName
        Dim pass As String = Me.CommonDialog1Open.FileName  'EXCELファイルがあるパスを入れる

        ' HDR=NO makes the sheet's header row arrive as the first record, which the loop below
        ' relies on; IMEX=1 makes the driver read mixed columns as text.
        Dim StrCon As String = "Excel 8.0;HDR=NO;IMEX=1;DATABASE=" & pass



        wdb = DAODBEngine_definst.OpenDatabase(pass, DAO.DriverPromptEnum.dbDriverPrompt, True, StrCon)

        ' This is the only explicit error check; later failures pass unnoticed because of On Error
        ' Resume Next.
        If Err.Number <> 0 Then
            MsgBox("ファイルをオープンできません" & vbLf & "処理を中止します")
            Exit Sub
        End If

        sheet = ""

        For Each tbl In wdb.TableDefs
            ' Attributes = 0 skips system tables, and the name is compared on its first six
            ' characters only.
            If tbl.Attributes = 0 Then
                If Microsoft.VisualBasic.Left(tbl.Name, 6) = "Sheet3" Then
                    sheet = tbl.Name
                    Exit For
                End If
            End If
        Next tbl

        If sheet = "" Then
            MsgBox("Sheet3にリーグ戦の勝者を抽出するか、" & vbLf & "又は名簿を記入して下さい")
            wdb.Close()
            wdb = Nothing
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = False

        Me.NameGrid.RowCount = 2
        Me.NameGrid1.RowCount = 2

        ReDim FL(6)
        FL(0) = ""
        FL(1) = "NO"
        FL(2) = "チーム名"
        FL(3) = "所属"
        FL(4) = "シード"
        FL(5) = "その他"
        FL(6) = "団体選手"

        gyo = False
        Reccnt = 0

        rec = wdb.OpenRecordset(sheet)

        With Me.NameGrid
            Do While Not rec.EOF
                If gyo = False Then

                    gyo = True
                    ' Sized to the larger of UBound(FL) and the field count, so cidx(1..6) exist
                    ' even for a narrow sheet. For example, with 4 fields the bounds are 0 to 6.
                    ReDim cidx(VB.IIf(UBound(FL) > rec.Fields.Count, UBound(FL), rec.Fields.Count))

                    For i = 0 To UBound(FL)
                        cidx(i) = -1
                    Next

                    ' A column may sit anywhere on the sheet. If the header "NO" is in column 3
                    ' and the team-name header is in column 0, then cidx(1)=3 and cidx(2)=0. When
                    ' a label appears twice, the later column wins.
                    For ii = 0 To rec.Fields.Count - 1
                        If IsDBNull(rec.Fields(ii).Value) Then
                        Else
                            For j = 1 To UBound(FL)
                                If rec.Fields(ii).Value = FL(j) Then
                                    cidx(j) = ii
                                    .Columns(j).HeaderText = FL(j)
                                    Exit For
                                End If
                            Next
                        End If
                    Next ii

                    ' The import stops when no header cell equals FL(2).
                    If cidx(2) = -1 Then
                        MsgBox("チーム名が入力されていません" & vbLf & "処理を中止します")
                        wdb.Close()
                        wdb = Nothing
                        GoTo ENDLIN
                    End If
                Else
                    Reccnt = Reccnt + 1
                    .RowCount = .RowCount + 1

                    ' A cell whose label has no sheet column, or whose sheet value is null, stays
                    ' "".
                    For ii = 1 To UBound(FL)
                        .Rows(Reccnt).Cells(ii).Value = ""
                        If cidx(ii) = -1 Then GoTo Nexter
                        If IsDBNull(rec.Fields(cidx(ii)).Value) Then GoTo Nexter
                        .Rows(Reccnt).Cells(ii).Value = rec.Fields(cidx(ii)).Value
Nexter:
                    Next ii

                End If

                rec.MoveNext()

            Loop
            rec.Close()
            rec = Nothing
            wdb.Close()
            wdb = Nothing
        End With

        Call SortSd(Me.NameGrid, Me.NameGrid1, CShort(Me.ChkSort.CheckState), "")

        Call 領域へセット(Reccnt)

        ix0 = ix

        wtmp = wk(ix0)
        ' With 12 rows or fewer, type "3" is replaced by "2". From 13 to 40 rows, Sv.Tnmtype is
        ' kept. Above 40, type "3" is forced, so 41 rows gives Blockcnt 2.
        If Reccnt <= 12 Then
            If Sv.Tnmtype <> "3" Then
                wtmp.Tnmtype = Sv.Tnmtype
            Else
                wtmp.Tnmtype = "2"
            End If
        Else
            '4、5…枠の時
            If Reccnt > 40 Then
                wtmp.Tnmtype = "3"   '3段
            Else
                wtmp.Tnmtype = Sv.Tnmtype
            End If

        End If
        wtmp.Wx = ix0
        wtmp.Blockcnt = 1
        wtmp.Paircnt = 1
        If wtmp.Tnmtype = "3" Then
            wtmp.Blockcnt = 2
            wtmp.Paircnt = 1
        End If

        Call PageSet(Reccnt)

        ' ix2 is the last slot the tournament spans: with ix0=2 and AllPg=4, slots 2 to 5.
        ix2 = ix0 + wtmp.AllPg - 1


        Call FightAutoUpdt(Reccnt)

        ' Type "3" uses Fight itself; every other type uses Fight+1.
        wtmp.lcnt = wtmp.Fight + 1
        If wtmp.Tnmtype = "3" Then
            wtmp.lcnt = wtmp.Fight
        End If

        Call blkGet(wtmp, wEt, 2)
        Call 複数枠セット(wtmp, ix0, ix0, ix2)


        Call wblk2blk(ix0)
        Call wEt2Et(wEt, ix0, 0, ix2)



        Call 名前座標新規(ix0, ix0, ix2, 99)


        Call Txt_index()

        Call 最適フォント設定(ix0, ix2)

        Call 罫線自動描画(ix0, ix2, True)
        Call 決勝枠自動作成(ix0, ix2)

        ' Each slot's entries are copied into tmpwk and tmpMSz before 座標更新 runs for that slot.
        For i = ix0 To ix2
            tmpwk = wk(i)

            tmpMSz = MSz(i)
            Call 座標更新(i)

        Next i

        ' Returns ix to the first slot so the page list and preview show the new tournament.
        ix = ix0
        NowPage = wk(ix0).Page

        Call Form1.CmbPageListSet(admin.Allpage, NowPage)
        Form1.CmbMoveEnabledSet(NowPage)

        Call Form1.CommandButton_Enabled_Set() '1.18変更
        If Sv.Navi = 1 Then Form1.座標.Text = "チーム名を入れ替える時は「ALTキー」を押しながら名前欄をドラッグ"

        Call Form1.Screen_Preview(0)


        Strmsg = "リーグ戦自動取込"
        Call TmpSave(Strmsg, True)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Enabled = True
        Form1.Show()
        Me.Close()
        Exit Sub
' Reached only when the team-name header is missing; it undoes the wait cursor and the disabled
' state.
ENDLIN:

        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Enabled = True
        Exit Sub

    End Sub


    ''' <summary>
    ''' Reads NameGrid rows 1 to c: columns 1, 2, 3 and 5 go to NI, NM, NS and NT. Column 6 goes
    ''' into a new reg entry for each row, and rg(i) keeps that entry's index. For example, with
    ''' admin.regcnt=10 and c=3, reg grows to 13 and rg(1..3)=11,12,13.
    ''' </summary>
    Private Sub 領域へセット(ByVal c As Short)
        Dim i As Short
        Dim a As Short

        Dim w As NewDataGrid

        On Error Resume Next
        Call 名前領域初期化(c)

        w = Me.NameGrid
        For i = 1 To c
            NI(i) = w.Rows(i).Cells(1).Value.ToString
            NM(i) = w.Rows(i).Cells(2).Value.ToString
            NS(i) = w.Rows(i).Cells(3).Value.ToString
            NT(i) = w.Rows(i).Cells(5).Value.ToString

            admin.regcnt = admin.regcnt + 1
            a = admin.regcnt
            ReDim Preserve reg(a)

            reg(a).Name = w.Rows(i).Cells(6).Value.ToString

            rg(i) = a
        Next

        w = Nothing
    End Sub

    Private Sub PageSet(ByVal c As Short)
        On Error Resume Next
        Dim sz As Short
        Dim pg, j, i As Short
        Dim Pz As Short

        sz = c
        wtmp.cnt = c


        Select Case wtmp.Tnmtype
            Case "1"
                ' With Option Strict Off the Double quotient is rounded into the Short, so a width
                ' of 1300 gives 6.5, which rounds to 6.
                pg = wk(ix).Width / 200
            Case "2", "4"
                pg = wk(ix).Height / 200
            Case "3"
                pg = ((wk(ix).Height / 200) * wtmp.Paircnt * 2)
        End Select

        ' Doubles j through 1, 2, 4 … 128 until ceil(c/j) fits in pg. With c=30 and pg=10: 30 and
        ' 15 fail, 8 fits, so AllPg=4. If nothing fits, AllPg keeps its old value.
        j = 1
        For i = 1 To 8
            Pz = CShort(Math.Ceiling(sz / j))
            If Pz <= pg Then
                wtmp.AllPg = j
                Exit For
            End If
            j = j * 2

        Next i
    End Sub

    Private Sub FightAutoUpdt(ByVal c As Short)
        On Error Resume Next
        Dim tmp As String
        ' The MaxFtGet result is stored as text, and Fight is later used numerically in Fight+1.
        tmp = MaxFtGet(c, wtmp.Paircnt, wtmp.AllPg)
        wtmp.MaxFt = tmp
        wtmp.Fight = tmp
    End Sub
End Class
