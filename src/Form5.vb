Option Strict Off
Option Explicit On

''' <summary>
''' The print window: shows the pages of pd as they will print and prints them. PaperCopies is the
''' number of copies. PaperOutPage "1" prints only NowPage and anything else prints pages 1 to
''' admin.Allpage. PaperPrintPg is the page that the next PrintPage draws.
''' </summary>
Friend Class Form5
    Inherits System.Windows.Forms.Form


    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　印刷プレビュー
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub Form5_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        FormOpen処理(Me, F1_FILE_Btn)
        If PaperCopies < 1 Then PaperCopies = 1
        Num部数.Value = PaperCopies
        If PaperOutPage = "1" Then Opt現頁.Checked = True Else Opt全頁.Checked = True

        Call def_to_Printer(Paper, pd)
        AddHandler pd.BeginPrint, AddressOf pd_BeginPrint
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        ' The preview prints through pd, so it is given pd only after the handlers are attached.
        プレビュー.Document = pd
    End Sub

    Private Sub Opt頁_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Opt全頁.CheckedChanged, Opt現頁.CheckedChanged
        On Error Resume Next

        If sender.Checked = False Then Exit Sub
        PaperOutPage = IIf(Opt現頁.Checked, "1", "0")
        プレビュー.InvalidatePreview()
    End Sub

    Private Sub pd_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        PaperPrintPg = IIf(PaperOutPage = "1", NowPage, 1)
    End Sub

    ''' <summary>
    ''' Draws page PaperPrintPg in twips, which count from the paper's corner. The preview's Graphics
    ''' starts at the paper's corner and is set in 1/100 inch. A printer's Graphics starts at its
    ''' printable area, so the hard margin (1/100 inch = 0.72 point) is taken back, and it is set in
    ''' points (1 twip = 1/20 point), because Mono sizes text on a printer in points whatever the
    ''' page unit: in 1/100 inch the text came out 100/72 too large and too far from the corner.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        On Error Resume Next

        ' Mono hands the printer's Graphics on from page to page with its transform kept.
        e.Graphics.ResetTransform()
        If pd.PrintController.IsPreview Then
            e.Graphics.PageUnit = GraphicsUnit.Display
            e.Graphics.ScaleTransform(100 / 1440, 100 / 1440)
        Else
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.TranslateTransform(-e.PageSettings.HardMarginX * 0.72, -e.PageSettings.HardMarginY * 0.72)
            e.Graphics.ScaleTransform(1 / 20, 1 / 20)
        End If
        Form1.頁描画(e.Graphics, PaperPrintPg, True)

        PaperPrintPg = PaperPrintPg + 1
        e.HasMorePages = PaperOutPage <> "1" And PaperPrintPg <= admin.Allpage
    End Sub

    Private Sub Cmd印刷_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd印刷.Click
        On Error Resume Next

        PaperCopies = Num部数.Value
        Call def_to_Printer(Paper, pd)
        pd.PrinterSettings.Copies = PaperCopies
        ' The preview leaves its own controller on pd, so the printer's is set back first.
        pd.PrintController = New System.Drawing.Printing.StandardPrintController
        pd.Print()
        Me.Close()
    End Sub

    Private Sub Cmd閉じる_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd閉じる.Click
        Me.Close()
    End Sub

    Private Sub Form5_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next

        PaperCopies = Num部数.Value
        RemoveHandler pd.BeginPrint, AddressOf pd_BeginPrint
        RemoveHandler pd.PrintPage, AddressOf pd_PrintPage
        FormClose処理(Me, False)
    End Sub

End Class
