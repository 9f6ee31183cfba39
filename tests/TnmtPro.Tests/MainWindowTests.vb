Imports TnmtPro.exe
Imports Xunit

''' <summary>
''' Jobs of the main window (JOBS.md M1-M11).
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub M1_起動すると1ページ目に空の枠が1つあり用紙に描かれる()
        Dim f As Form1 = 新規()
        Assert.Equal(CShort(1), admin.wkcnt)
        Assert.Equal(CShort(1), wk(1).Page)
        Assert.Equal(CShort(0), wk(1).cnt)
        Assert.Equal(CShort(1), NowPage)
        ' the frame's left edge is drawn, its middle is blank
        Assert.True(描画あり(wk(1).Left_X - 30, wk(1).Top + 300, 60, 300))
        Assert.False(描画あり(wk(1).Left_X + 300, wk(1).Top + 300, 300, 300))
    End Sub

End Class
