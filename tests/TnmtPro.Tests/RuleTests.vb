Imports TnmtPro.exe
Imports Xunit

''' <summary>
''' Rules of the modules that the forms rely on. Each test sets the globals it reads.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' Frames 1..7: 1 and 7 have ZNO 0; 2..4 are the preliminary frames of group 5; 5 is a
    ''' deleted preliminary frame of that group; 6 is its finals frame (kind 1).
    ''' </summary>
    Private Sub 枠設定()
        Dim ZNO() As Short = {0, 0, 5, 5, 5, 5, 5, 0}
        Dim kind() As Short = {0, 0, 0, 0, 0, 0, 1, 0}
        Dim Visible() As String = {"", "0", "0", "0", "0", "2", "0", "0"}
        Dim i As Short

        admin.wkcnt = 7
        ReDim wk(admin.wkcnt)
        For i = 1 To admin.wkcnt
            wk(i).ZNO = ZNO(i)
            wk(i).kind = kind(i)
            wk(i).Visible = Visible(i)
        Next i
    End Sub

    <Fact>
    Public Sub wakucnt_同じZNOの枠がグループ_削除枠と別kindは除く()
        Dim sp, ep As Short
        枠設定()
        Assert.Equal(CShort(3), wakucnt(3, sp, ep, 0))
        Assert.Equal(CShort(2), sp)
        Assert.Equal(CShort(4), ep)
    End Sub

    <Fact>
    Public Sub wakucnt_決勝枠からkind0で予選の範囲()
        Dim sp, ep As Short
        枠設定()
        wakucnt(6, sp, ep, 0)
        Assert.Equal(CShort(2), sp)
        Assert.Equal(CShort(4), ep)
    End Sub

    <Fact>
    Public Sub wakucnt_ZNO0は自分だけ()
        Dim sp, ep As Short
        枠設定()
        wakucnt(1, sp, ep, 0)
        Assert.Equal(CShort(1), sp)
        Assert.Equal(CShort(1), ep)
    End Sub

    <Fact>
    Public Sub GetCode_UTF8のBOMはoffsetを進める()
        Dim offset As Integer = 0
        Dim bytes() As Byte = {&HEF, &HBB, &HBF, &HE6, &H97, &HA5}
        Assert.Equal(65001, 文字コードの判別.GetCode(bytes, offset).CodePage)
        Assert.NotEqual(0, offset)
    End Sub

    <Fact>
    Public Sub GetCode_BOMなしUTF8()
        Dim offset As Integer = 0
        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes("日本語")
        Assert.Equal(65001, 文字コードの判別.GetCode(bytes, offset).CodePage)
        Assert.Equal(0, offset)
    End Sub

    <Fact>
    Public Sub GetCode_ShiftJIS()
        Dim offset As Integer = 0
        ' "日本語" in Shift_JIS
        Dim bytes() As Byte = {&H93, &HFA, &H96, &H7B, &H8C, &HEA}
        Assert.Equal(932, 文字コードの判別.GetCode(bytes, offset).CodePage)
        Assert.Equal(0, offset)
    End Sub

    <Fact>
    Public Sub blkGet_wblkF1は呼び出し側のwEtを残す()
        Dim wtmp As New wkdt
        Dim wEtx() As etdt
        wtmp.cnt = 3
        wtmp.AllPg = 1
        wtmp.Paircnt = 1
        wtmp.Blockcnt = 1
        ReDim wEtx(3)
        wEtx(1).Name = "A"
        wEtx(2).Name = "B"
        wEtx(3).Name = "C"
        blkGet(wtmp, wEtx, 1)
        Assert.Equal(3, UBound(wEtx))
        Assert.Equal("B", wEtx(2).Name)
    End Sub

    <Fact>
    Public Sub wEt2Et_作り直す範囲の前の選手は残す()
        Dim wEtx() As etdt
        ' Page 2 is rebuilt with 2 entries; the 2 entries of page 1 stay in front.
        ReDim blk(2, 8, 2)
        blk(2, 1, 1).gyo = 2
        ReDim et(3)
        et(1).Wx = 1 : et(1).Name = "A"
        et(2).Wx = 1 : et(2).Name = "B"
        et(3).Wx = 2 : et(3).Name = "C"
        ReDim wEtx(2)
        wEtx(1).Sheed = 1
        wEtx(2).Sheed = 1
        wEt2Et(wEtx, 2, 2, 2)
        Assert.Equal(CShort(4), admin.ecnt)
        Assert.Equal("B", et(2).Name)
        Assert.Equal(CShort(2), et(4).Wx)
        ' an entry of a later page stays when the page count is unchanged (ee = ep)
        ReDim et(1)
        et(1).Wx = 3 : et(1).Name = "D"
        wEt2Et(wEtx, 2, 2, 2)
        Assert.Equal("D", et(1).Name)
    End Sub
End Class
