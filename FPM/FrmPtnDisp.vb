' Shows the main form's pattern image in its own window, scaled by a scroll-bar magnification,
' with the filter name, an edge overlay and a cross cursor at the pattern's center-mark offset.
' Loading first asks the main form for its parameters and stops early on -1 or -2. Otherwise it
' labels the filter, resizes and redraws the image, draws the edges and places the window relative
' to the main form's display. m_LoadFlag is read before being set to 2, so a repeated load on the
' failure path also calls the parameter setter with 1. Scroll and checkbox events reuse the same
' resize and edge routines.
Namespace FPM
Public Class FrmPtnDisp

    ''' <summary>
    ''' Load state: 2 once the load or activate handler has run, and 0 after the unload routine; it
    ''' starts at the default 0.
    ''' </summary>
    Dim m_LoadFlag As Short

    Private Sub FrmPtnDisp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim LoadFlag As Integer
        ' The previous state is captured before 2 is stored, so the failure branch can tell a
        ' first load (0) from a repeated one (2).
        LoadFlag = m_LoadFlag
        m_LoadFlag = 2
        AxFvxDisplayEx1.CreateDisplay()

        Dim ParaRtn As Integer
        Dim FrmWidth, FrmHeight As Integer
        ParaRtn = frmMain.fnParamaterSet(0)
        If ParaRtn = -1 Or ParaRtn = -2 Then
            AxFvxDisplayEx1.ClearOverlay()
            If LoadFlag = 2 Then frmMain.fnParamaterSet(1)
            Exit Sub
        End If

        '相関・ソーベルエッジフィルタ表示
        subSelectFilterDisp()
        'エッジ画像表示
        Dim magni As Double
        '倍率取得
        magni = fnGetMag()
        subDisplayResize(magni)

        'エッジ表示
        subEdgeDataDisp()
        '座標の変更
        FrmWidth = Me.Width()
        FrmHeight = Me.Height()
        ' Offsets the window from the main form by a quarter of its own width plus the main
        ' display's left, e.g. a width of 400 adds 100; the top uses half the height instead.
        Me.Left = frmMain.Left + (FrmWidth / 4) + frmMain.AxFvxDisplayEx1.Left
        Me.Top = frmMain.Top + (FrmHeight / 2) + frmMain.AxFvxDisplayEx1.Top
    End Sub

    Private Sub chkEdgeDisp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEdgeDisp.CheckedChanged
        Dim parmEdgeKind As Short
        Dim parmDispMode As Short
        Try
            parmEdgeKind = 1
            ' When checked, edge kind 1 is drawn in display mode 2; when unchecked, mode 0 is used
            ' and the center-mark label and cross cursor are then redrawn.
            If chkEdgeDisp.Checked = True Then
                parmDispMode = 2
                frmMain.subEdgDisp(parmEdgeKind, parmDispMode)
            Else
                parmDispMode = 0
                frmMain.subEdgDisp(parmEdgeKind, parmDispMode)
                'パタン原点とオーバーレイカーソル位置の表示
                subPatanCenterMarkDisp()
            End If
        Catch ex As System.Exception
            '中止時などは動作しないよう修正 ver.1.1
        End Try
    End Sub

    'パタン原点とオーバーレイカーソル位置の表示
    Public Sub subPatanCenterMarkDisp()
        Dim ptnxpos, ptnypos As Double
        ' The offset is read from the main form's pattern control, shown with one decimal in the
        ' label, and the same values place the cross cursor.
        Call frmMain.AxFvxPattern1.GetCenterMarkOffset(ptnxpos, ptnypos)
        lblCenterMark.Text = "通知位置( " & Format(ptnxpos, "##0.0") & ", " & Format(ptnypos, "##0.0") & " )"
        fnCrossCursor(ptnxpos, ptnypos)
    End Sub

    Private Sub Form_Activate()

        Dim LoadFlag As Integer
        LoadFlag = m_LoadFlag
        m_LoadFlag = 2

        Dim ParaRtn As Integer
        ParaRtn = frmMain.fnParamaterSet(0)
        If ParaRtn = -1 Or ParaRtn = -2 Then
            AxFvxDisplayEx1.ClearOverlay()
            If LoadFlag = 2 Then frmMain.fnParamaterSet(1)
            Exit Sub
        End If

        '倍率取得
        Me.HScrlImageScale.Value = frmMain.HScroll1.Value
        '倍率
        Dim Magni As Double
        '相関・ソーベルエッジフィルタ表示
        subSelectFilterDisp()
        '表示倍率取得
        Magni = fnGetMag()
        'エッジ画像表示
        subDisplayResize(Magni)
        'エッジ表示
        subEdgeDataDisp()

    End Sub

    '==============================================
    '   機能      :   相関・ソーベルエッジフィルタ表示
    '   返り値    :   なし
    '   機能説明  :   
    '   備考      :
    '==============================================
    Private Sub subSelectFilterDisp()
        If frmMain.AxFvxFPM1.SelectFilter = 0 Then  '相関エッジフィルタ
            lblSelectFilter.Text = "Filter:相関エッジ"
        Else                                        '0より大きい数値はすべてソーベルエッジフィルタとみなす
            lblSelectFilter.Text = "Filter:ソーベル"
        End If
    End Sub

    '==============================================
    '   機能      :   エッジデータ表示
    '   返り値    :   なし
    '   機能説明  :   エッジカラーの設定
    '   備考      :
    '==============================================
    Private Sub subEdgeDataDisp()
        Dim parmEdgeKind As Integer
        Dim parmDispMode As Integer
        ' The pen colour is set before the edge call so the overlay is drawn in blue; the mode
        ' follows the checkbox as in its change handler.
        AxFvxDisplayEx1.PenColor = Color.FromArgb(0, 0, 255)    'パタンエッジ色(ブルー)
        parmEdgeKind = 1
        If chkEdgeDisp.Checked = True Then
            parmDispMode = 2
        Else
            parmDispMode = 0
        End If
        frmMain.subEdgDisp(parmEdgeKind, parmDispMode)
    End Sub

    '==============================================
    '   機能      :   ディスプレイサイズない画像の表示
    '   返り値    :   なし
    '   機能説明  :   倍率に合わせたディスプレイサイズの変更と画像の表示
    '   備考      :   引数mag:表示倍率
    '==============================================
    Private Sub subDisplayResize(ByVal mag As Double)
        Dim picwidth As Double
        Dim picHeight As Double
        Dim InitWidth As Integer
        Dim InitHeight As Integer
        Dim dispRgn As New FVDATASLib.FvRectangleClass
        Dim minLeft As Single
        Dim minTop As Single
        Dim ptnxpos As Double
        Dim ptnypos As Double

        'カーソル位置固定のためのズレ量取得
        Call frmMain.AxFvxPattern1.GetCenterMarkOffset(ptnxpos, ptnypos)

        '表示エリア情報取得(フォーム初期化用)
        Call frmMain.AxFvxPattern1.GetPatternArea(dispRgn)

        '表示領域(パタン領域)の縦横サイズを取得 
        picwidth = dispRgn.xe - dispRgn.xs + 1
        ' Area bounds are inclusive, so xs=0 and xe=99 give 100 pixels.
        picHeight = dispRgn.ye - dispRgn.ys + 1

        ' Form size adds margins of 50 and 150 around the scaled image, e.g. a 100x100 area at 1.5
        ' gives 200x300.
        Me.Width = picwidth * mag + 50
        Me.Height = picHeight * mag + 150

        minLeft = 250 + InitWidth
        minTop = 230 + InitHeight
        ' InitWidth and InitHeight keep their default 0 here, so the floor is 250 by 230 and the
        ' example width of 200 becomes 250.
        If (Me.Width < minLeft) Then Me.Width = minLeft
        If (Me.Height < minTop) Then Me.Height = minTop

        '表示領域(パタン領域)の縦横サイズを取得 
        picwidth = dispRgn.xe - dispRgn.xs + 1
        picHeight = dispRgn.ye - dispRgn.ys + 1

        '表示倍率を画像表示コントロールに設定 
        AxFvxDisplayEx1.Magnification = mag
        '表示位置,表示サイズを倍率に応じて調整 
        AxFvxDisplayEx1.Left = (Me.Width - picwidth * mag) / 2
        AxFvxDisplayEx1.Top = (Me.Height - picHeight * mag) / 2
        AxFvxDisplayEx1.Width = picwidth * mag
        AxFvxDisplayEx1.Height = picHeight * mag

        'ビットマップのコピーと表示 
        AxFvxDisplayEx1.DrawImage(frmMain.AxFvxPattern1.GetOcx)
        '呼び出し側で領域解放(画像解放が必要?有無にかかわらず処理が早くなる)
        dispRgn = Nothing
    End Sub

    Public Sub fnCrossCursor(ByVal x_pos As Double, ByVal y_pos As Double)
        Dim objLine As New FVDATASLib.FvLineSegmentClass     'データオブジェクト
        Dim rtn As Integer

        ' Two 10-unit diagonals through the point form an X, e.g. (20,30) draws (15,25)-(25,35)
        ' and then (25,25)-(15,35).
        objLine.xs = x_pos - 5
        objLine.ys = y_pos - 5
        objLine.xe = x_pos + 5
        objLine.ye = y_pos + 5

        rtn = AxFvxDisplayEx1.DrawData(0, objLine)

        objLine.xs = x_pos + 5
        objLine.ys = y_pos - 5
        objLine.xe = x_pos - 5
        objLine.ye = y_pos + 5

        rtn = AxFvxDisplayEx1.DrawData(0, objLine)

        objLine = Nothing
    End Sub


    Private Function fnGetMag() As Double
        Dim Magni As Double
        Magni = Me.HScrlImageScale.Value
        ' Equivalent to (value + 1) / 2, so each scroll step adds 0.5: 1 gives 1.0, 2 gives 1.5
        ' and 3 gives 2.0.
        Magni = Magni - ((Magni - 1) * 0.5)
        fnGetMag = Magni
    End Function

    Private Sub Form_Unload(ByVal Cancel As Integer)
        ' Destroys the display created at load and resets the load state to 0, so the next load
        ' counts as a first load.
        AxFvxDisplayEx1.DestroyDisplay()

        m_LoadFlag = 0
        Exit Sub
    End Sub

    Private Sub HScrlImageScale_Change()
        ''表示倍率 
        Dim Magni As Double


        '倍率取得
        Magni = Me.HScrlImageScale.Value
        Magni = Magni - ((Magni - 1) * 0.5)
        lblImageScale.Text = "×" & Format(Magni, "0.0")

        '表示位置,表示サイズを作成(更新)
        'エッジ画像とパタン画像間の中心補正ずれありで計算
        subDisplayResize(Magni)

    End Sub

    '==============================================
    '   機能      :   倍率変更時の動作
    '   返り値    :   なし
    '   機能説明  :   倍率スクロールバーのスクロールイベント処理
    '   備考      :   変更後のスクロールバー値
    '==============================================
    Private Sub HScrlImageScale_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrlImageScale.Scroll
        Dim Magni As Double

        '倍率取得
        Magni = Me.HScrlImageScale.Value
        Magni = Magni - ((Magni - 1) * 0.5)
        ' The label shows one decimal, e.g. a scroll value of 4 gives ×2.5, before the window is
        ' resized and redrawn.
        lblImageScale.Text = "×" & Format(Magni, "0.0")

        '表示位置,表示サイズを作成(更新)
        'エッジ画像とパタン画像間の中心補正ずれありで計算
        subDisplayResize(Magni)

    End Sub

    Private Sub AxFvxDisplayEx1_MouseDownEvent(ByVal sender As System.Object, ByVal e As AxFVXCOMDISPLAYEXLib._IFvxDisplayExEvents_MouseDownEvent) Handles AxFvxDisplayEx1.MouseDownEvent

    End Sub
End Class
End Namespace
