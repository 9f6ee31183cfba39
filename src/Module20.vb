' Tracks which numbered forms are open, remembers where each form last stood, and disables
' controls on Form1 while a child form is up. A form's number comes from stripping "Form" from its
' name and finding the rest in FormNo, and that number indexes both Fm and LD. FormOpen処理 and
' FormClose処理 set the LD entry to 1 and 0. ULoad marks a form it closes with 2, so that ReLoad and
' LoadForm更新 can reopen only the forms that were open. Form_EnableSet saves button states into
' Btns when the first form opens and puts them back when the last one closes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Module Module20


    ''' <summary>
    ''' Holds position and size in twips, converted to and from pixels through TwipsPerPixelX and
    ''' TwipsPerPixelY.
    ''' </summary>
    Structure fmdt
        Dim Left_X As Single
        Dim Top As Single
        Dim Width As Single
        Dim Height As Single
    End Structure

    Structure btn
        Dim Name As String
        ' Enabled ﾌﾟﾛﾊﾊﾟﾃｨﾓｰﾄﾞ (0 - False, 0 以外 - True)
        Dim Enabled As Boolean
    End Structure

    '--ワークテーブルの宣言 フォーム位置設定テーブル
    Public Fm() As fmdt
    ''' <summary>
    ''' Form_EnableSet fills this from index 1 and never writes index 0.
    ''' </summary>
    Public Btns() As btn
    ''' <summary>
    ''' Holds name suffixes by form number and is searched from index 1 by FormID. For example, an
    ''' entry "7" matches Form7.
    ''' </summary>
    Public FormNo() As String
    Public Ctl_FormID As Short = 0


    ''' <summary>
    ''' Mdl 1 shows the form modally, waits until it closes and then disposes it. Any other value
    ''' shows it modelessly with Ofm as owner and returns at once. Errors are ignored.
    ''' </summary>
    Public Sub ShowForm(ByVal f As System.Windows.Forms.Form, ByRef Mdl As Short, ByVal Ofm As System.Windows.Forms.Form)

        On Error Resume Next

        If Mdl = 1 Then
            f.ShowDialog(Ofm)
            f.Dispose()
        Else
            f.Owner = Ofm
            f.Show()
        End If

    End Sub


    Public Function IsOpen(ByVal FName As String) As Boolean

        On Error Resume Next

        Dim Ret As Boolean = False
        Dim LdId As Short = FormID(FName)
        If LdId >= 2 And LdId <= UBound(FormNo, 1) Then
            If LD(LdId) = 1 Then
                Ret = True
            End If
        End If
        Return Ret

    End Function


    ''' <summary>
    ''' Returns True when any form from index 2 upward, other than id, has its LD entry at 1. The
    ''' callers use this to act only on the first open or the last close.
    ''' </summary>
    Private Function CHK_OtherOpen(ByVal id As Short) As Boolean

        On Error Resume Next

        CHK_OtherOpen = False
        Dim i As Short

        For i = 2 To UBound(FormNo, 1)
            If i = id Then Continue For
            If LD(i) = 1 Then
                CHK_OtherOpen = True
                Exit Function
            End If
        Next

    End Function


    ''' <summary>
    ''' Every "Form" in the name is removed before matching, and 0 is returned when nothing matches.
    ''' </summary>
    Private Function FormID(ByRef FName As String) As Short

        On Error Resume Next

        FormID = 0
        Dim FID As String = Replace(FName, "Form", "")
        Dim i As Short
        For i = 1 To UBound(FormNo, 1)
            If FormNo(i) = FID Then
                FormID = i
                Exit For
            End If
        Next

    End Function


    ''' <summary>
    ''' Looks for an instance property of that name declared on the form's own type, public or not,
    ''' then for a field. Returns the value on frm, or Nothing when neither is found. Members
    ''' inherited from base types are skipped because of DeclaredOnly.
    ''' </summary>
    Public Function FindControlByFieldName(ByVal frm As Form, ByVal name As String) As Object
        Dim frmtype = frm.GetType()
        Dim p = frmtype.GetProperty(name, System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.DeclaredOnly Or System.Reflection.BindingFlags.Public)
        If p IsNot Nothing Then Return p.GetValue(frm, Nothing)
        Dim f = frmtype.GetField(name, System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.DeclaredOnly Or System.Reflection.BindingFlags.Public)
        If f Is Nothing Then Return Nothing
        Return f.GetValue(frm)
    End Function

    ''' <summary>
    '''    ********************************************************************************
    '''    機能          : フォーム　ロード処理
    '''    返り値        : なし
    '''    機能説明      : フォームの表示を標準ステイにする
    '''    </summary>
    '''    <remarks></remarks>
    Public Sub FormOpen処理(ByRef f As Form, Optional ByVal CTLN As String = "")

        On Error Resume Next

        Dim Max_X As Single = Screen.PrimaryScreen.Bounds.Width * TwipsPerPixelX
        Dim Max_Y As Single = Screen.PrimaryScreen.Bounds.Height * TwipsPerPixelY
        Dim FidNo As Short = FormID(f.Name)
        ' An unknown form name gives FidNo 0, so slot 0 of LD and Fm is used.
        LD(FidNo) = 1

        If Fm(FidNo).Left_X < 0 Then Fm(FidNo).Left_X = 0
        If Fm(FidNo).Top < 0 Then Fm(FidNo).Top = 0

        ' A window that would run past the right or bottom edge is moved to 0 rather than shifted
        ' back. For example, on a screen 1000 twips wide, Left_X 800 with Width 300 would end at
        ' 1100, so Left_X is reset to 0.
        If Fm(FidNo).Left_X + Fm(FidNo).Width > Max_X Then Fm(FidNo).Left_X = 0
        If Fm(FidNo).Top + Fm(FidNo).Height > Max_Y Then Fm(FidNo).Top = 0
        If Fm(FidNo).Left_X >= 0 And Fm(FidNo).Left_X <= Max_X Then
            f.Left = Fm(FidNo).Left_X / TwipsPerPixelX
        End If

        If Fm(FidNo).Top >= 0 And Fm(FidNo).Top <= Max_Y Then
            f.Top = Fm(FidNo).Top / TwipsPerPixelY
        End If

        ' Only a modeless form that passes a control list disables Form1's controls, and only when
        ' no other tracked form is open, so the states already saved in Btns are kept.
        If f.Modal = False And CTLN <> "" Then
            If CHK_OtherOpen(FidNo) = False Then
                Call Form_EnableSet(False, Btns, Form1, CTLN)
            End If
        End If
    End Sub


    ''' <summary>
    '''    ********************************************************************************
    '''    機能          : フォーム　アンロード処理
    '''    返り値        : なし
    '''    機能説明      : フォームの表示を標準ステイにする
    '''    </summary>
    '''    <remarks></remarks>
    Public Sub FormClose処理(ByRef f As Form, Optional ByVal NoClose As Boolean = False)

        On Error Resume Next

        Dim FidNo As Short = FormID(f.Name)

        Fm(FidNo).Left_X = f.Left * TwipsPerPixelX
        Fm(FidNo).Top = f.Top * TwipsPerPixelY
        Fm(FidNo).Height = f.Height * TwipsPerPixelY
        Fm(FidNo).Width = f.Width * TwipsPerPixelX

        ' Controls are re-enabled only when no other tracked form is open and NoClose is False. LD
        ' is cleared after that check.
        If CHK_OtherOpen(FidNo) = False And NoClose = False Then
            Call Form_EnableSet(True, Btns, Form1)
        End If

        LD(FidNo) = 0

    End Sub

    ''' <summary>
    '''    ********************************************************************************
    '''    機能          : フォームの再表示処理
    '''    返り値        : なし
    '''    機能説明      : フォームの表示を標準ステイにする
    '''    </summary>
    '''    <remarks></remarks>
    Sub LoadForm更新(ByRef kind As String)
        ' Closes a set of open forms chosen by kind and reopens those that were open. Errors are
        ' skipped.
        On Error Resume Next

        Dim Wix As Short
        Dim WPg As Short
        Dim i As Short

        Select Case kind
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ''
            '' 登録画面でのFormリセット
            ''
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Case "N"

                ' "N" closes and reopens Form7 alone, then returns before the final LD reset loop.
                Call ULoad(Form7, 7)
                Call ReLoad(Form7, 7)
                Exit Sub

            Case Else

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '---印刷プレビューの為、初期化処理を回避する
                ''
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                Call ULoad(Form5, 5)
                ' For every other kind this common set is closed first. Each entry's LD goes from
                ' 1 to 2 only if the form was open.
                Call ULoad(FormC, 12)
                Call ULoad(FormD, 13)

                Call ULoad(FormF, 15)
                Call ULoad(FormI, 18)
                Call ULoad(FormK, 20)
                Call ULoad(FormT, 29)
                Call ULoad(FormP, 25)
                Call ULoad(Form14, 40)

                Select Case kind
                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        ''
                        '' チーム画面でのFormリセット
                        ''
                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Case "W"

                        ' Form8 is closed while ix and NowPage are set to tix and tPg, and both
                        ' are restored right after.
                        Wix = ix
                        ix = tix
                        WPg = NowPage
                        NowPage = tPg
                        Call ULoad(Form8, 8)
                        ix = Wix
                        NowPage = WPg

                        Call ULoad(Form6, 6)

                        Call ULoad(FormH, 17)
                        Call ULoad(FormU, 30)
                        Call ULoad(FormW, 32)
                        Call ULoad(FormX, 33)

                        Call ULoad(Form2, 2)
                        Call ULoad(FormA, 10)

                        ' ReLoad shows only forms whose LD is 2, so forms that were not open
                        ' before stay closed.
                        Call ReLoad(Form6, 6)
                        Call ReLoad(FormD, 13)
                        Call ReLoad(FormK, 20)
                        Call ReLoad(FormP, 25)
                        Call ReLoad(FormW, 32)
                        Call ReLoad(Form14, 40)

                        Call ReLoad(Form2, 2)
                        Call ReLoad(FormA, 10)

                        ' These forms are reopened only when wk(ix).cnt is non-zero. Otherwise
                        ' they stay at 2 until the loop below clears them.
                        If wk(ix).cnt <> 0 Then

                            Call ReLoad(Form8, 8)
                            Call ReLoad(FormC, 12)
                            Call ReLoad(FormH, 17)
                            Call ReLoad(FormU, 30)
                            Call ReLoad(FormX, 33)

                        End If


                    Case "O"
                        Call ReLoad(FormC, 12)

                    Case "T", "C"
                        Call ReLoad(FormF, 15)

                    ' "B", "GL", "GO", "GC" and unknown kinds reopen nothing, so the common set
                    ' stays closed.
                    Case "B"

                    Case "L"
                        Call ReLoad(FormT, 29)

                    Case "GL"

                    Case "GO"

                    Case "GC"

                    Case Else

                End Select
        End Select

        ' A form closed by ULoad but not reopened still holds 2. Resetting it to 0 keeps a later
        ' ReLoad from showing it.
        For i = LBound(LD) To UBound(LD)
            If LD(i) = 2 Then
                LD(i) = 0
            End If
        Next

    End Sub

    ''' <summary>
    '''    ********************************************************************************
    '''    機能          : フォームの再表示処理
    '''    返り値        : なし
    '''    機能説明      : フォームの表示を標準ステイにする
    '''    </summary>
    '''    <remarks></remarks>
    Sub ReLoad(ByRef f As Form, ByRef i As Short)

        On Error GoTo err

        ' Acts only on forms marked 2 by ULoad, and shows them modelessly with Form1 as owner.
        If LD(i) = 2 Then
            ' Indexes 2 and 10 pick the form by wk(ix).kind: 0 shows Form2 and any other value
            ' shows FormA, whatever form was passed in.
            If i = 2 Or i = 10 Then
                If wk(ix).kind = 0 Then
                    Call ShowForm(Form2, 0, Form1)
                Else
                    Call ShowForm(FormA, 0, Form1)
                End If
            Else
                Call ShowForm(f, 0, Form1)
            End If
        End If
        Exit Sub

err:

    End Sub


    '
    '
    '---オープンフラグの設定（LD())
    ' i:FMNO
    '
    Sub ULoad(ByRef f As Form, ByRef i As Short)

        ' Only a form whose LD is 1 is closed. LD is set to 2 after Close returns, so ReLoad can
        ' reopen the form.
        On Error GoTo err
        '---画面がUnloadされていなければ・・・
        If LD(i) = 1 Then
            f.Close()
            LD(i) = 2
        End If

        Exit Sub

err:
    End Sub

    ''' <summary>
    '''    ********************************************************************************
    '''    機能          : フォーム　ボタンが入力可の制御に使用する(モーダル画面表示時、背面のフォームのコマンドボタンを表示のみ)
    '''    返り値        : なし
    '''    機能説明      : フォームの表示を標準ステイにする
    '''    </summary>
    '''    <remarks></remarks>
    Public Sub Form_EnableSet(ByVal Flg As Boolean, ByRef Btns() As btn, ByVal Fm As Form, Optional ByVal CTLN As String = "")

        ' Flg False disables the controls named in the comma-separated CTLN on Fm and saves the
        ' states of CmdUndo and CmdRedo. Flg True lets Form1 reset its command buttons, then
        ' restores the saved states. Btns and Fm here are parameters that hide the module fields
        ' of the same names.
        On Error Resume Next
        On Error Resume Next

        Dim WkAr() As String
        Dim i As Short
        Dim j As Short
        Dim ctl As Object

        If Flg = False Then
            ' Starts a new save list. Because j starts at 1, Btns(0) stays empty and the restore
            ' loop reads from 1.
            Btns = Nothing
            j = 0
            If CTLN <> "" Then

                WkAr = Split(CTLN, ",", -1, CompareMethod.Text)
                For i = LBound(WkAr, 1) To UBound(WkAr, 1)

                    ctl = FindControlByFieldName(Fm, WkAr(i))
                    If ctl Is Nothing Then Continue For

                    ' For example, with CTLN "CmdUndo,CmdSave", CmdUndo's current state goes into
                    ' Btns(1) and then both controls are disabled.
                    If WkAr(i) = "CmdUndo" Or WkAr(i) = "CmdRedo" Then
                        j = j + 1

                        ReDim Preserve Btns(j)
                        Btns(j).Name = ctl.name

                        'ProtectedModeじゃなくて、普通のEnabledプロパティでの値
                        Btns(j).Enabled = ctl.Enabled

                    End If

                    ctl.Enabled = False

                Next
            End If
        Else
            ' This runs before the restore, so the saved CmdUndo and CmdRedo states override
            ' whatever it sets.
            Form1.CommandButton_Enabled_Set()

            If Btns Is Nothing Then Exit Sub
            For j = 1 To UBound(Btns, 1)
                ctl = FindControlByFieldName(Fm, Btns(j).Name)
                If ctl Is Nothing Then Continue For
                ctl.Enabled = Btns(j).Enabled
            Next
        End If

    End Sub

End Module
