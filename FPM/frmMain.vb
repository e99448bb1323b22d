' Runs an interactive pattern-matching workbench on one form. An image comes from a capture device
' or a bitmap file into AxFvxImage1, a pattern is cut from it with an ROI dialog into
' AxFvxPattern1, and AxFvxFPM1 searches the image for that pattern; hits are drawn on
' AxFvxDisplayEx1 and listed in txtResult. At load, fnDefaultParamaterSet fills the parameter
' boxes from the matcher. Every run or edge preview then sends the boxes back through
' fnParamaterSet, which must return 0 before Execute or GetEdgeData is reached. The search area
' m_ExeRegion is shared by the load, region-dialog, parameter and drawing code, and failed control
' calls are caught and explained with a code from a control's GetErrReport.
Option Strict Off
Option Explicit On

Imports FVDATASLib
Imports FPM.ErrorMessages
Imports AxFVXCOMPERFORMANCECOUNTERLib

Namespace FPM
''' <summary>
''' Overlay layer 0 of the main display carries the search area and search results after a run, and
''' layer 1 carries the edge preview, so each can be cleared without touching the other.
''' </summary>
Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Search area in image pixels, read by fnParamaterSet (through SetInspectArea) and by the
    ''' drawing code. Load first sets every corner to -1, then fnDefaultParamaterSet replaces it
    ''' with the whole image. cmdExeRegion_Click swaps corners after its dialog so that xs&lt;=xe
    ''' and ys&lt;=ye.
    ''' </summary>
    Dim m_ExeRegion As New FvRectangle


    '構築したかどうか
    Dim m_blnVideoOpened As Boolean

    'ビデオの設定データパス
    Dim m_strVideoConfFilePath As String

    ''' <summary>
    ''' Starting folder for the bitmap open dialog, taken once from the process's current directory
    ''' at load and not changed when a file is picked.
    ''' </summary>
    Dim m_strDirectory As String


    '----------------------------------------------------------------------
    '		FormLoad時の処理
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub formMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Creates the display, then needs the licence dialog to return Yes; any other result ends
        ' the program at once through End. The user may then pick a video configuration file. With
        ' a file, the capture device is opened and one frame grabbed, and a failure at either step
        ' leaves the Grab button disabled so that only bitmap files can be used. The current image
        ' is drawn in every case, and fnDefaultParamaterSet fills the boxes last; its return value
        ' is not checked.
        Dim dlg As New frmSelectVideoConfFile
        Dim frm As New frmLicence
        Dim errCode As Integer

        ' Capture is treated as unusable until the first grab succeeds, and the Grab button stays
        ' disabled until then.
        m_blnVideoOpened = False
        cmdGrab.Enabled = False

        '	対象範囲の初期化
        m_ExeRegion.xs = -1 : m_ExeRegion.xe = -1 : m_ExeRegion.ys = -1 : m_ExeRegion.ye = -1

        'ディスプレイの生成
        AxFvxDisplayEx1.CreateDisplay()

        'ファイルアクセスのカレントディレクトリの初期化
        m_strDirectory = System.IO.Directory.GetCurrentDirectory()

        'どうやら起動できそう
        If frm.ShowDialog() = Windows.Forms.DialogResult.Yes Then
            'ダイヤログの表示
            m_strVideoConfFilePath = ""
            ' If the dialog is cancelled the path stays empty, and the length test below skips all
            ' device setup.
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                m_strVideoConfFilePath = dlg.strVideoConfFilePath
            End If

            If m_strVideoConfFilePath.Length <> 0 Then
                'カメラの生成
                AxFvxVideo1.VideoConfFile = m_strVideoConfFilePath
                ' The outer Catch handles a failure to open or size the device, and the inner one
                ' handles only a failure of the first grab; both name a fallback to image files.
                Try
                    AxFvxVideo1.OpenDevice()
                    ' Waits 350 ms after opening the device, before the first size query and grab.
                    System.Threading.Thread.Sleep(350)
                    ' Sizes AxFvxImage1 from the device before grabbing into it; cmdGrab_Click
                    ' repeats this before every grab.
                    AxFvxVideo1.ChangeImageSize(AxFvxImage1.GetOcx)

                    Try
                        AxFvxVideo1.GrabSync(AxFvxImage1.GetOcx)
                        ' Reached only when the open and the first grab both succeeded.
                        m_blnVideoOpened = True
                        cmdGrab.Enabled = True
                    Catch ex As Exception
                        ' The code shown comes from the video control's own error report, not from
                        ' the caught exception.
                        AxFvxVideo1.GetErrReport(errCode)
                        MsgBox("ビデオの取込に失敗しました｡ ErrCode = " & errCode.ToString & vbCrLf & "画像ファイルのみの利用になります。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エラー")
                    End Try
                Catch ex As Exception
                    AxFvxVideo1.GetErrReport(errCode)
                    MsgBox("キャプチャボードのオープンに失敗しました｡ ErrCode = " & errCode.ToString & vbCrLf & "画像ファイルのみの利用になります。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エラー")
                End Try
            End If

            ' Runs whether or not a device was opened, so the window shows whatever AxFvxImage1
            ' holds at this point.
            AxFvxDisplayEx1.DrawImage(AxFvxImage1.GetOcx)
        Else
            End
        End If

        'みんな大好きデフォルト設定
        fnDefaultParamaterSet()
    End Sub

    '----------------------------------------------------------------------
    '		読出ボタンクリック時の処理
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmdLoadImage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadImage.Click
        ' Loads a bitmap into AxFvxImage1 and redraws it. FileName is blanked before the dialog,
        ' so a cancel leaves it empty and nothing is loaded; the dialog's return value is not
        ' checked. A failed load shows the file control's error code and keeps the previous image.
        ' The search area is not recomputed for a new image size, because only
        ' fnDefaultParamaterSet sets it to the whole image.
        Dim errCode As Integer

        OpenFileDialog1.InitialDirectory = m_strDirectory

        ' The second entry lets any file be chosen; the depth and type test below deals with
        ' images that are not 8-bit gray.
        OpenFileDialog1.Filter = "bitmap file(*.bmp)|*.bmp|すべてのファイル(*.*)|*.*"
        OpenFileDialog1.DefaultExt = "*.bmp"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName.Length > 0 Then
            AxFvxFileAccess1.FilePath = OpenFileDialog1.FileName
            Try
                ' LoadBitmap reads the FilePath set just above, so the two steps must stay in this
                ' order.
                AxFvxFileAccess1.LoadBitmap(AxFvxImage1.GetOcx)
            Catch ex As Exception
                AxFvxFileAccess1.GetErrReport(errCode)
                MsgBox("読込みに失敗しました。(ErrCode=" & errCode.ToString & ")", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "読み込み失敗")
                Exit Sub
            End Try

            ' Only 8-bit gray images pass. Any other depth or type raises a warning, and the image
            ' is then forced to 8-bit gray at 512×480 before it is drawn.
            If (AxFvxImage1.BitPerPixel <> 8) Or (AxFvxImage1.ImageType <> FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE.FVXIMAGE_IMAGE_TYPE_GRAY) Then
                MsgBox("8bitグレイの画像ではありません", MsgBoxStyle.OkOnly, "error")
                AxFvxImage1.BitPerPixel = 8
                AxFvxImage1.ImageType = FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE.FVXIMAGE_IMAGE_TYPE_GRAY
                AxFvxImage1.ImageWidth = 512
                AxFvxImage1.ImageHeight = 480
            End If

            AxFvxDisplayEx1.DrawImage(AxFvxImage1.GetOcx)
        End If
    End Sub

    '----------------------------------------------------------------------
    '		取込ボタンクリック時の処理
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmdGrab_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGrab.Click
        ' Grabs one frame into AxFvxImage1. ChangeImageSize is outside the Try, so a failure there
        ' leaves the handler without the message box. The image is redrawn even after a failed
        ' grab and shows whatever the buffer holds.
        Dim errCode As Integer

        AxFvxVideo1.ChangeImageSize(AxFvxImage1.GetOcx)
        Try
            AxFvxVideo1.GrabSync(AxFvxImage1.GetOcx)
        Catch ex As Exception
            AxFvxVideo1.GetErrReport(errCode)
            MsgBox("ビデオの取込に失敗しました｡ErrCode=" & errCode.ToString, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エラー")
        End Try
        AxFvxDisplayEx1.DrawImage(AxFvxImage1.GetOcx)
    End Sub

    '----------------------------------------------------------------------
    '		パターン設定クリック時の処理
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmdSetPattern_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetPattern.Click
        ' Registers a pattern from a rectangle the user draws on the current image. The ROI dialog
        ' opens on a preset 100..200 square. A result is used only when CheckKey and
        ' CheckRectangle both report 1. Corners are sorted, and the pattern is cut with the user's
        ' reference point, or with the rectangle's centre when no point was set. When the dialog
        ' is not accepted MakePattern is not called and the pattern control is left unchanged.
        Dim RegionMasterRect As FvRectangle
        Dim pattern_refer_point As FvPoint
        Dim tmp As Double
        Dim CheckKey As Integer

        RegionMasterRect = New FvRectangle
        pattern_refer_point = New FvPoint
        RegionMasterRect.xs = 100
        RegionMasterRect.ys = 100
        RegionMasterRect.xe = 200
        RegionMasterRect.ye = 200

        AxFvxROI2.SetRectangle(RegionMasterRect)
        AxFvxROI2.MakeROIDialog(AxFvxImage1.GetOcx, CheckKey)

        ' And evaluates both sides, so CheckRectangle is read even when the dialog did not return
        ' 1.
        If CheckKey = 1 And AxFvxROI2.CheckRectangle = 1 Then
            AxFvxROI2.GetRectangle(RegionMasterRect)

            ' The user may drag right to left or bottom to top. Swapping turns xs=180, xe=120 into
            ' xs=120, xe=180 before MakePattern sees the rectangle.
            If RegionMasterRect.xe < RegionMasterRect.xs Then
                tmp = RegionMasterRect.xs
                RegionMasterRect.xs = RegionMasterRect.xe
                RegionMasterRect.xe = tmp
            End If
            If RegionMasterRect.ye < RegionMasterRect.ys Then
                tmp = RegionMasterRect.ys
                RegionMasterRect.ys = RegionMasterRect.ye
                RegionMasterRect.ye = tmp
            End If

            If AxFvxROI2.CheckPoint = 1 Then
                AxFvxROI2.GetPoint(pattern_refer_point)
                AxFvxPattern1.MakePattern(AxFvxImage1.GetOcx, RegionMasterRect, pattern_refer_point)
            Else
                MsgBox("パターン基準点が指定されませんでした。" & vbCr & _
                       "パターンの中心を基準点として登録します｡", MsgBoxStyle.OkOnly, "パターン登録")
                ' Centre with +1 before halving. For xs=100, xe=200 the sum is 301, and / gives
                ' 150.5. How the half is kept depends on the type of FvPoint's x.
                pattern_refer_point.x = (RegionMasterRect.xs + RegionMasterRect.xe + 1) / 2
                pattern_refer_point.y = (RegionMasterRect.ys + RegionMasterRect.ye + 1) / 2
                AxFvxPattern1.MakePattern(AxFvxImage1.GetOcx, RegionMasterRect, pattern_refer_point)
            End If
        End If
        RegionMasterRect = Nothing
        pattern_refer_point = Nothing
    End Sub

    '----------------------------------------------------------------------
    '		パターン表示クリック時の処理
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmdDispPattern_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDispPattern.Click
        AxFvxPattern1.Disp()
    End Sub

    '----------------------------------------------------------------------
    '		パターンマスク設定クリック時の処理
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmdSetPatternMask_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetPatternMask.Click
        AxFvxPattern1.DefMask()
    End Sub

    '----------------------------------------------------------------------
    '		対象範囲設定クリック時の処理
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmdExeRegion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExeRegion.Click
        ' Lets the user redraw the search area, starting from the current m_ExeRegion. The new
        ' area is kept only when the dialog and CheckRectangle both report 1, and its corners are
        ' sorted as in cmdSetPattern_Click. The matcher receives the area later, when
        ' fnParamaterSet calls SetInspectArea before a run or an edge preview.
        Dim checkKey As Integer
        Dim tmp As Double

        AxFvxROI1.SetRectangle(m_ExeRegion)
        ' Unlike the pattern dialog, this dialog does not ask for a reference point.
        AxFvxROI1.UsePoint = False

        AxFvxROI1.MakeROIDialog(AxFvxImage1.GetOcx, checkKey)

        If checkKey = 1 And AxFvxROI1.CheckRectangle = 1 Then
            ' GetRectangle writes straight into the shared field, so the corner swaps below must
            ' run before anything else reads it.
            AxFvxROI1.GetRectangle(m_ExeRegion)
            If m_ExeRegion.xe < m_ExeRegion.xs Then
                tmp = m_ExeRegion.xs
                m_ExeRegion.xs = m_ExeRegion.xe
                m_ExeRegion.xe = tmp
            End If
            If m_ExeRegion.ye < m_ExeRegion.ys Then
                tmp = m_ExeRegion.ys
                m_ExeRegion.ys = m_ExeRegion.ye
                m_ExeRegion.ye = tmp
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '		パターン読込クリック時の処理
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmdLoadPattern_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadPattern.Click
        ' Loads a .pat pattern into AxFvxPattern1, starting in the program's folder. An empty
        ' FileName after the dialog means nothing was picked and nothing is loaded. A failed Load
        ' shows the pattern control's error code.
        Dim errCode As Integer

        OpenFileDialog1.InitialDirectory = System.Windows.Forms.Application.StartupPath
        OpenFileDialog1.Filter = "Pattern file(*.pat)|*.pat"
        OpenFileDialog1.DefaultExt = "*.pat"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName.Length > 0 Then
            ' Load reads the file name from this property, so the property must be set first.
            AxFvxPattern1.LoadPattrenFileName = OpenFileDialog1.FileName
            Try
                AxFvxPattern1.Load()
            Catch ex As Exception
                AxFvxPattern1.GetErrReport(errCode)
                MsgBox("読み込みに失敗しました。(ErrCode=" & errCode.ToString & ")", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "保存失敗")
                Exit Sub
            End Try
        End If
    End Sub

    '----------------------------------------------------------------------
    '		パターン保存クリック時の処理
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmdSavePattern_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSavePattern.Click
        ' Writes the current pattern to a .pat file. Unlike the load handlers, it stops on any
        ' dialog result other than OK.
        Dim errCode As Integer

        SaveFileDialog1.InitialDirectory = System.Windows.Forms.Application.StartupPath
        SaveFileDialog1.Filter = "Pattern file(*.pat)|*.pat"
        SaveFileDialog1.DefaultExt = "*.pat"
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If SaveFileDialog1.FileName.Length > 0 Then
            ' Save takes its target from this property, so the property is set before Save is
            ' called.
            AxFvxPattern1.SavePattrenFileName = SaveFileDialog1.FileName
            Try
                AxFvxPattern1.Save()
            Catch ex As Exception
                AxFvxPattern1.GetErrReport(errCode)
                MsgBox("保存に失敗しました。(ErrCode=" & errCode.ToString & ")", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "保存失敗")
                Exit Sub
            End Try
        End If
    End Sub

    '----------------------------------------------------------------------
    '		実行クリック時の処理
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmdExecute_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExecute.Click
        ' Runs one search and shows its results. fnParamaterSet(1) first sends and checks the
        ' parameters; a result of -1 or -2 stops the run after only clearing layer 0. The pattern
        ' is then set, the coarse search is timed and its hits are fetched, and when the
        ' area-score box is ticked a second timed area-score pass follows. The area is drawn blue,
        ' coarse hits magenta and area-score hits green, each numbered, with both tables written
        ' to txtResult.
        Dim SearchResult As FvSearchResultGroup
        Dim srPoint As FvPoint
        Dim ErrCode As Integer
        Dim i As Integer
        Dim errcodetmp As Integer
        Dim rectangle As FvRectangle
        Dim num As Integer
        Dim areaScoreNum As Integer
        Dim areaScoreRs As FvSearchResultGroup
        Dim exeTimeCoarse As Double
        Dim exeTimeAreaScore As Double

        'エリアスコアの実行
        Dim execFlag As Short

        Dim angle As Double
        Dim mag As Double

        SearchResult = New FvSearchResultGroup
        areaScoreRs = New FvSearchResultGroup
        srPoint = New FvPoint
        rectangle = New FvRectangle
        '前の表示を消す
        AxFvxDisplayEx1.ClearOverlay(0)

        '対象範囲の設定
        errcodetmp = fnParamaterSet(1)
        ' fnParamaterSet returns 0 on success, -1 for a rejected value and -2 when a conversion or
        ' control call threw; both failures end the run here.
        If errcodetmp = -1 Or errcodetmp = -2 Then
            SearchResult = Nothing
            areaScoreRs = Nothing
            srPoint = Nothing
            rectangle = Nothing
            Exit Sub
        End If

        '実行
        Try
            '基本パターンのセット
            AxFvxFPM1.SetPattern(AxFvxPattern1.GetOcx)

            '粗サーチ実行
            AxFvxPerformanceCounter1.StartCount()
            ' num receives the count reported by Execute and is printed as the search count, but
            ' the table loop runs over SearchResult.Count.
            AxFvxFPM1.Execute(AxFvxImage1.GetOcx, num)
            ' Times only Execute, not SetPattern or GetResult.
            AxFvxPerformanceCounter1.StopCount(exeTimeCoarse)

            '粗サーチ結果結果取り出し
            AxFvxFPM1.GetResult(-1, SearchResult)

            'エリアスコアの実行
            execFlag = 0
            ' execFlag records whether the area-score pass ran, so the second table is written
            ' only in that case.
            If chkAreaScoreFlag.Checked = True Then
                execFlag = 1
                AxFvxPerformanceCounter1.StartCount()
                ' Called only after Execute inside the same Try. areaScoreNum receives the count
                ' it reports.
                AxFvxFPM1.ExecuteAreaScore(areaScoreNum)
                AxFvxPerformanceCounter1.StopCount(exeTimeAreaScore)

                'エリアスコア検索結果結果取り出し
                AxFvxFPM1.GetResult(-1, areaScoreRs)
            End If

            '対象範囲表示
            AxFvxDisplayEx1.PenColor = System.Drawing.Color.FromArgb(0, 0, 255)
            ' The area and the hits go to layer 0, which the start of the next run clears.
            AxFvxDisplayEx1.DrawData(0, m_ExeRegion)

            AxFvxDisplayEx1.PenColor = System.Drawing.Color.FromArgb(255, 10, 255)
            AxFvxDisplayEx1.FontColor = System.Drawing.Color.FromArgb(255, 10, 255)
            '画面に結果を表示する
            AxFvxDisplayEx1.DrawData(0, SearchResult)
            ' Header of the coarse table; each row below is laid out under No, X, Y, angle, scale
            ' and score.
            txtResult.Text = "-----FPMサーチ結果 (処理時間 : " & Format(exeTimeCoarse, "0.00ms") & ")-----" & vbCrLf + vbCrLf + _
                "サーチ個数 : " & Format(num, "") & vbCrLf & _
                " No    X        Y      angle      scale    score" & vbCrLf

            ' With no hits Count is 0, the loop body never runs, and only the header appears.
            For i = 0 To SearchResult.Count - 1
                srPoint.x = SearchResult.Item2(i).x
                srPoint.y = SearchResult.Item2(i).y
                ' Adds 0.005 before Format rounds to two decimals, which moves values upward:
                ' x=12.344 becomes 12.349 and prints as 012.35. The shifted point, not the raw
                ' one, is where the label and marker are drawn.
                srPoint.x = srPoint.x + 0.005
                srPoint.y = srPoint.y + 0.005
                ' Angle and scale get the same 0.005 shift. Score is printed unshifted with three
                ' digits, so 87 prints as 087.
                angle = SearchResult.Item2(i).angle
                angle = angle + 0.005
                mag = SearchResult.Item2(i).Magnification
                mag = mag + 0.005
                ' Str puts a leading space before a non-negative number, so hit 3 is labelled "
                ' 3".
                AxFvxDisplayEx1.DrawText(0, srPoint, Str(i))
                AxFvxDisplayEx1.DrawData(0, srPoint)

                ' Index is padded to three digits, and x, y, angle and scale to 000.00. The fixed
                ' widths keep the columns aligned while values stay below 1000.
                txtResult.Text = txtResult.Text & _
                                 Format(i, "000  ") & _
                                 Format(srPoint.x, "000.00   ") & _
                                 Format(srPoint.y, "000.00   ") & _
                                 Format(angle, "000.00    ") & _
                                 Format(mag, "000.00    ") & _
                                 Format(SearchResult.Item2(i).score, "000") & _
                                 vbCrLf
            Next i

            'スコア再計算の結果を表示する
            If execFlag = 1 Then
                ' Area-score hits use the same row layout in green, which sets them apart from the
                ' magenta coarse hits.
                AxFvxDisplayEx1.PenColor = System.Drawing.Color.FromArgb(0, 255, 0)
                AxFvxDisplayEx1.FontColor = System.Drawing.Color.FromArgb(0, 255, 0)
                '画面に結果を表示する
                AxFvxDisplayEx1.DrawData(0, areaScoreRs)
                txtResult.Text = txtResult.Text & vbCrLf & "-----スコア再計算(緑) (処理時間 : " & Format(exeTimeAreaScore, "0.00ms") & ")-----" & vbCrLf + vbCrLf + _
                                    "個数 : " & Format(areaScoreNum, "") & vbCrLf & _
                                    " No    X        Y      angle      scale    score" & vbCrLf

                For i = 0 To areaScoreRs.Count - 1
                    srPoint.x = areaScoreRs.Item2(i).x
                    srPoint.y = areaScoreRs.Item2(i).y
                    srPoint.x = srPoint.x + 0.005
                    srPoint.y = srPoint.y + 0.005
                    angle = areaScoreRs.Item2(i).angle
                    angle = angle + 0.005
                    mag = areaScoreRs.Item2(i).Magnification
                    mag = mag + 0.005
                    AxFvxDisplayEx1.DrawText(0, srPoint, Str(i))
                    AxFvxDisplayEx1.DrawData(0, srPoint)

                    txtResult.Text = txtResult.Text & _
                                     Format(i, "000  ") & _
                                     Format(srPoint.x, "000.00   ") & _
                                     Format(srPoint.y, "000.00   ") & _
                                     Format(angle, "000.00    ") & _
                                     Format(mag, "000.00    ") & _
                                     Format(areaScoreRs.Item2(i).score, "000") & _
                                     vbCrLf
                Next i
            End If


        Catch ex As Exception
            ' The Catch covers every call from SetPattern to the last DrawData. The code shown
            ' always comes from the matcher, even when a display call threw.
            AxFvxFPM1.GetErrReport(ErrCode)
            MsgBox("実行失敗しました｡ ErrCode = " & ErrCode.ToString & vbCrLf, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エラー")
        End Try
        SearchResult = Nothing
        areaScoreRs = Nothing
        srPoint = Nothing
        rectangle = Nothing
    End Sub

    '----------------------------------------------------------------------
    '		リセットクリック時の処理
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmdResultTextClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResultTextClear.Click
        '結果の表示検査の消去
        txtResult.Text = ""
        '表示の消去
        AxFvxDisplayEx1.ClearOverlay(0)
    End Sub

    '----------------------------------------------------------------------
    '		画像保存		
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmdSaveImage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveImage.Click
        ' Saves AxFvxImage1 as a bitmap, including any format forced by a rejected load. Any
        ' dialog result other than OK stops the handler.
        Dim errCode As Integer

        SaveFileDialog1.InitialDirectory = System.Windows.Forms.Application.StartupPath
        SaveFileDialog1.Filter = "bitmap file(*.bmp)|*.bmp"
        SaveFileDialog1.DefaultExt = "*.bmp"
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If SaveFileDialog1.FileName.Length > 0 Then
            ' SaveBitmap writes to this FilePath, so the path must be set before the call.
            AxFvxFileAccess1.FilePath = SaveFileDialog1.FileName
            Try
                AxFvxFileAccess1.SaveBitmap(AxFvxImage1.GetOcx)
            Catch ex As Exception
                AxFvxFileAccess1.GetErrReport(errCode)
                MsgBox("保存に失敗しました。(ErrCode=" & errCode.ToString & ")", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "保存失敗")
                Exit Sub
            End Try
        End If
    End Sub

    '----------------------------------------------------------------------
    '		フィルタ選択時の処理
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmbFilterSelect_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFilterSelect.SelectedIndexChanged
        ' Index 1 shows the Sobel groups and hides the sigmoid ones. Every other index, including
        ' -1 for no selection, shows the sigmoid groups. fnParamaterSet copies the same index into
        ' SelectFilter, so the groups on screen are the ones it checks.
        If cmbFilterSelect.SelectedIndex = 1 Then
            FrmSigmoido.Visible = False
            frmSigmoidoDetail.Visible = False
            FrmSobel.Visible = True
            frmSobelDetail.Visible = True
        Else
            FrmSigmoido.Visible = True
            frmSigmoidoDetail.Visible = True
            FrmSobel.Visible = False
            frmSobelDetail.Visible = False
        End If
    End Sub

    '----------------------------------------------------------------------
    '		パラメータ初期化
    '	引数		:なし
    '	戻り値		:int 
    '			    00		正常終了
    '			    非00	エラー			
    '----------------------------------------------------------------------
    Public Function fnDefaultParamaterSet() As Integer
        ' Resets the search area to the whole image and copies the matcher's current settings into
        ' the boxes. The result stays -1 until the last step, so any exception returns -1 after
        ' showing the matcher's error code, and 0 means every box was filled. Setting the combo
        ' and check boxes fires their changed handlers, which show or enable the matching groups.
        ' Besides the search area, it writes back only the sigmoid NMS length and the low
        ' compression threshold.
        Dim errCode As Integer

        fnDefaultParamaterSet = -1
        Try
            '		画像サイズを対象範囲箇所に設定
            m_ExeRegion.xs = 0
            ' Bounds are inclusive pixel indexes, so a 640×480 image gives xe=639 and ye=479.
            m_ExeRegion.xe = AxFvxImage1.ImageWidth - 1
            m_ExeRegion.ys = 0
            m_ExeRegion.ye = AxFvxImage1.ImageHeight - 1

            '		対象範囲の設定
            AxFvxFPM1.SetInspectArea(m_ExeRegion)

            '		フィルタ選択　0 -> SigmoidフィルタによるCorrEdf
            '					1 -> ＳobelフィルタによるNmsSobel
            cmbFilterSelect.SelectedIndex = AxFvxFPM1.SelectFilter

            ' Numeric properties are put into Text through the implicit conversion that Option
            ' Strict Off allows.
            txtRegionWidth.Text = AxFvxFPM1.CorrEdge_RegionWidth
            txtRegionHeight.Text = AxFvxFPM1.CorrEdge_RegionHeight
            txtVarThresh.Text = AxFvxFPM1.CorrEdge_VarThresh
            txtSigmoidEdgeThresh.Text = AxFvxFPM1.CorrEdge_EdgeThresh
            txtSigmoidK.Text = AxFvxFPM1.CorrEdge_SigmoidK

            ' The NMS length is derived, not entered: (RegionWidth-1)/2, so width 7 gives 3. The
            ' box is left disabled, so it shows the derived value without being edited.
            AxFvxFPM1.CorrEdge_NmsLength = (AxFvxFPM1.CorrEdge_RegionWidth - 1) / 2
            txtCorrEdge_NmsLength.Enabled = True
            txtCorrEdge_NmsLength.Text = AxFvxFPM1.CorrEdge_NmsLength
            txtCorrEdge_NmsLength.Enabled = False


            txtSobelEdgeThresh.Text = AxFvxFPM1.Sobel_EdgeThresh
            txtSobelNmsLength.Text = AxFvxFPM1.Sobel_NmsLength

            txtCompRate.Text = AxFvxFPM1.CompRate

            txtErrWide.Text = AxFvxFPM1.ErrWide

            '補正の実行チェックボックスをチェックする(初期値がTrueのため)
            txtRefineErrWide.Text = AxFvxFPM1.RefineErrWide
            ' Any non-zero ExecuteFlag ticks the refine box, and its handler then enables or
            ' disables the refine fields.
            chkRefineFlag.Checked = (AxFvxFPM1.ExecuteFlag <> 0)
            txtRefineErrWide.Text = AxFvxFPM1.RefineErrWide
            txtRefineScoreThresh.Text = AxFvxFPM1.RefineScoreThresh

            '高圧縮率スコア閾値
            txtHighCompScoreThresh.Text = AxFvxFPM1.HighCompScoreThresh

            '低圧縮率スコア閾値
            txtLowCompScoreThresh.Enabled = True
            ' The low threshold starts equal to the high one, with its box disabled and the tie
            ' box ticked. fnParamaterSet keeps the two equal while the tie box stays ticked.
            txtLowCompScoreThresh.Text = txtHighCompScoreThresh.Text
            txtLowCompScoreThresh.Enabled = False
            chkHighCompScoreThresh.Checked = True
            ' Also written to the matcher, so its low threshold matches what the box shows.
            AxFvxFPM1.LowCompScoreThresh = AxFvxFPM1.HighCompScoreThresh


            txtErrWide.Text = AxFvxFPM1.ErrWide

            'エリアスコア計算を行う
            chkAreaScoreFlag.Checked = True
            txtAreaScoreErrWideTx.Text = AxFvxFPM1.AreaScoreErrWideTx
            txtAreaScoreErrWideTy.Text = AxFvxFPM1.AreaScoreErrWideTy
            txtAreaScoreErrWideTq.Text = AxFvxFPM1.AreaScoreErrWideTq
            txtAreaScoreErrWideTs.Text = AxFvxFPM1.AreaScoreErrWideTs
            txtAreaScoreErrWide.Text = AxFvxFPM1.AreaScoreErrWide
            txtAreaScoreNoiseWeight.Text = AxFvxFPM1.AreaScoreNoiseWeight
            txtAreaScoreThresh.Text = AxFvxFPM1.AreaScoreThresh
            ' Unticking after the fields are filled fires the handler and leaves the whole
            ' area-score group disabled. A first run therefore skips the area-score pass unless
            ' the user ticks the box.
            chkAreaScoreFlag.Checked = False

            ' Shown as the matcher holds them; fnParamaterSet later enforces -180..179 for angles
            ' and 50..200 for scales on the edited values.
            txtAngleMin.Text = AxFvxFPM1.AngleMin
            txtAngleMax.Text = AxFvxFPM1.AngleMax
            txtScaleMin.Text = AxFvxFPM1.ScaleMin
            txtScaleMax.Text = AxFvxFPM1.ScaleMax
            txtSearchNum.Text = AxFvxFPM1.SearchNum

            fnDefaultParamaterSet = 0
        Catch ex As Exception
            ' The code comes from the matcher even when a form control raised the exception.
            AxFvxFPM1.GetErrReport(errCode)
            MsgBox("パラメータの設定に失敗しました｡ ErrCode = " & errCode.ToString & vbCrLf, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エラー")
            Exit Function
        End Try
    End Function

    '----------------------------------------------------------------------
    '		精密補正のチェック
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub chkRefineFlag_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRefineFlag.CheckedChanged
        ' Enables the refine group and its fields exactly when the box is ticked. fnParamaterSet
        ' reads the same box to set ExecuteFlag.
        Dim frag As Boolean

        If chkRefineFlag.Checked = True Then
            frag = True
        Else
            frag = False
        End If

        frmRefine.Enabled = frag
        txtRefineErrWide.Enabled = frag
        lblRefineErrWide.Enabled = frag
        txtRefineScoreThresh.Enabled = frag
    End Sub

    '----------------------------------------------------------------------
    '			エッジ表示クリック時の処理
    '		引数		:なし
    '		戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub CmdImageEdgeDisp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdImageEdgeDisp.Click
        ' Mode 1 with kind 0 makes subEdgDisp check the parameters and draw the current image's
        ' edge points on layer 1 of the main display.
        Dim kind As Integer
        Dim mode As Integer
        mode = 1

        kind = 0
        subEdgDisp(kind, mode)
    End Sub

    '------------------------------------------------------------
    '	Aスコープのチェックボックスが変更されたときの処理
    '	引数		: なし
    '	戻り値		: なし
    '------------------------------------------------------------
    Private Sub chkAscope_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAscope.CheckedChanged
        ' The display's AScopeMode is 1 while the box is ticked and 0 otherwise.
        If chkAscope.Checked = True Then
            AxFvxDisplayEx1.AScopeMode = 1
        Else
            AxFvxDisplayEx1.AScopeMode = 0
        End If
    End Sub

    '----------------------------------------------------------------------
    '		センタマーク表示	
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub cmdDispCenterMark_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDispCenterMark.Click
        ' Activate brings the pattern form to the front when it is already open.
        FrmPtnDisp.Show()
        FrmPtnDisp.Activate()
    End Sub

    '------------------------------------------------------------
    '	Preview背景クリア
    '	引数		: なし
    '	戻り値		: なし
    '------------------------------------------------------------
    Private Sub cmdImageCls_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImageCls.Click
        ' Mode 0 makes subEdgDisp skip parameter checks and clear the main display's overlay
        ' instead of drawing.
        Dim kind As Integer
        Dim mode As Integer
        mode = 0

        kind = 0
        subEdgDisp(kind, mode)
    End Sub

    '----------------------------------------------------------------------
    '		拡大率スクロールの時の処理	
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub HScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll1.Scroll
        ' Magnification = Scale - (Scale-1)*0.5, which is (Scale+1)/2, so each scroll step adds
        ' 0.5: a value of 1 gives 1.0, 3 gives 2.0 and 4 gives 2.5, shown as ×2.5.
        Dim Scale As Double

        Scale = HScroll1.Value
        AxFvxDisplayEx1.Magnification = Scale - ((Scale - 1) * 0.5)
        lblImageScale.Text = "×" & Format(AxFvxDisplayEx1.Magnification, "0.0 ")
    End Sub

    '----------------------------------------------------------------------
    '		パラメータチェック & パラメータ設定
    '	引数		:なし
    '	戻り値		:int
    '			    00		: 正常終了
    '			    非00	: エラー			
    '			    -2		: GetErrorReportしてください
    '----------------------------------------------------------------------
    Public Function fnParamaterSet(ByVal iDispMode As Integer) As Integer
        ' Checks each box and writes it into the matcher in a fixed order: search area and filter,
        ' filter-specific edge settings, compression, score thresholds, coarse tolerance, optional
        ' area-score settings, angle and scale ranges, search count, then refine settings. The
        ' first rejected value returns -1, with a message box only when iDispMode is 1, and values
        ' written before it stay in the matcher. Text that CInt or CDbl cannot convert, or a
        ' throwing control call, lands in the Catch and returns -2. Only a full pass returns 0.
        Dim errCode As Integer
        Dim checkInt As Integer
        Dim checkD As Double
        Dim width As Integer
        Dim height As Integer
        Dim areaScoreCalc As Integer

        ' Starts at -1, so every early Exit Function reports a rejected value.
        fnParamaterSet = -1
        Try
            '対象範囲の設定
            AxFvxFPM1.SetInspectArea(m_ExeRegion)

            'フィルタ選択　0 -> SigmoidフィルタによるCorrEdf
            '			 　1 -> ＳobelフィルタによるNmsSobel
            AxFvxFPM1.SelectFilter = cmbFilterSelect.SelectedIndex

            ''''''Corr_Edge''''''''
            If AxFvxFPM1.SelectFilter = 0 Then

                '局所領域の水平方向サイズと垂直方向サイズのチェック、和と積のチェック
                '注： （親クラスから設定可能な垂直方向サイズ，水平方向サイズは±127，
                '      また，計算と出力時間を短くするため，(水平方向)*(垂直方向)<= 255の制限を付けた)
                width = CInt(txtRegionWidth.Text)
                ' Each box is converted once for the check and again when written. Non-numeric
                ' text makes CInt throw, which gives -2.
                height = CInt(txtRegionHeight.Text)
                ' The local region needs odd sides, width ≥ height, and an area of at most 255.
                ' 15×15=225 and 17×15=255 pass; 15×17 fails on order, 17×17=289 on area, and 16×15
                ' on evenness. A negative odd side such as -3 gives Mod -1, so the separate <0
                ' tests are what reject it.
                If width < height Or width * height > 255 Or 0 = (width Mod 2) Or 0 = (height Mod 2) Or width < 0 Or height < 0 Then
                    If iDispMode = 1 Then
                        MsgBox("局所領域Wは H <= W ，(H×W) <= 255の奇数で入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.CorrEdge_RegionWidth = CInt(txtRegionWidth.Text)
                    AxFvxFPM1.CorrEdge_RegionHeight = CInt(txtRegionHeight.Text)
                End If

                '局所領域内の分散が0以上か
                checkInt = CInt(txtVarThresh.Text)
                ' The variance is tested after CInt rounding but stored through CDbl, so "0.4"
                ' passes as 0 and is stored as 0.4. Its key filter lets through only digits and
                ' backspace.
                If checkInt < 0 Then
                    If iDispMode = 1 Then
                        MsgBox("分散は0以上の値で入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.CorrEdge_VarThresh = CDbl(txtVarThresh.Text)
                End If

                '（局所）エッジ閾値(Sigmoid)は0～255の値
                checkInt = CInt(txtSigmoidEdgeThresh.Text)
                If checkInt < 0 Or checkInt > 255 Then
                    If iDispMode = 1 Then
                        MsgBox("エッジしきい値は 0～255 の間で入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.CorrEdge_EdgeThresh = CInt(txtSigmoidEdgeThresh.Text)
                End If

                '曲線形状パラメータＫは0より大きい値
                checkD = CDbl(txtSigmoidK.Text)
                ' K must be strictly positive; 0 is rejected along with negative values.
                If checkD < 0 Or checkD = 0 Then
                    If iDispMode = 1 Then
                        MsgBox("曲線形状パラメータＫは0より大きい値を入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.CorrEdge_SigmoidK = CDbl(txtSigmoidK.Text)
                End If

                ' Recomputed from the width just accepted, so width 17 gives 8 and width 3 gives
                ' 1. The Sobel branch leaves this value as it is.
                AxFvxFPM1.CorrEdge_NmsLength = (AxFvxFPM1.CorrEdge_RegionWidth - 1) / 2
                txtCorrEdge_NmsLength.Enabled = True
                txtCorrEdge_NmsLength.Text = AxFvxFPM1.CorrEdge_NmsLength
                txtCorrEdge_NmsLength.Enabled = False

                ''''''Nms_Sobel''''''''
            Else
                '（局所）エッジ閾値(Sobel)は0～1023の値
                checkInt = CInt(txtSobelEdgeThresh.Text)
                ' The Sobel edge threshold accepts 0..1023, a wider range than the sigmoid 0..255.
                If checkInt < 0 Or checkInt > 1023 Then
                    If iDispMode = 1 Then
                        MsgBox("エッジしきい値は0～1023の値を入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.Sobel_EdgeThresh = CInt(txtSobelEdgeThresh.Text)
                End If

                'フィルタ片幅は1～255までの間で設定されること
                checkInt = CInt(txtSobelNmsLength.Text)
                ' The lower bound is 1, so 0 is rejected here even though the key filter lets it
                ' be typed.
                If checkInt < 1 Or checkInt > 255 Then
                    If iDispMode = 1 Then
                        MsgBox("フィルタ片幅は 1～255の間で入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.Sobel_NmsLength = CInt(txtSobelNmsLength.Text)
                End If
            End If

            '圧縮率は0～5の値
            checkInt = CInt(txtCompRate.Text)
            ' Compression rate must be a whole number from 0 to 5.
            If checkInt < 0 Or checkInt > 5 Then
                If iDispMode = 1 Then
                    MsgBox("圧縮率は 0～5 の間で設定してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                End If
                Exit Function
            Else
                AxFvxFPM1.CompRate = CInt(txtCompRate.Text)
            End If

            'エッジ点誤差範囲(粗サーチ)は1固定にする
            AxFvxFPM1.ErrWide = 1

            'エッジ点誤差範囲(精密補正)は1固定にする
            AxFvxFPM1.RefineErrWide = 1

            '精密スコア閾値
            checkInt = CInt(txtRefineScoreThresh.Text)
            ' The two assignments above set both tolerances to 1. ErrWide is overwritten from its
            ' box further down, but RefineErrWide only when refine is ticked, so with refine off
            ' the matcher keeps 1.
            If checkInt < 0 Or checkInt > 100 Then
                If iDispMode = 1 Then
                    MsgBox("スコア閾値は 0～100 の間で入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                End If
                Exit Function
            Else
                AxFvxFPM1.RefineScoreThresh = CInt(txtRefineScoreThresh.Text)
            End If

            '高圧縮率スコア閾値
            checkInt = CInt(txtHighCompScoreThresh.Text)
            ' Shares the 0..100 range and the message of the refine threshold.
            If checkInt < 0 Or checkInt > 100 Then
                If iDispMode = 1 Then
                    MsgBox("スコア閾値は 0～100 の間で入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                End If
                Exit Function
            Else
                AxFvxFPM1.HighCompScoreThresh = CInt(txtHighCompScoreThresh.Text)
            End If

            '低圧縮率スコア閾値
            If chkHighCompScoreThresh.Checked = True Then
                ' While the tie box is ticked, the low threshold copies the high one and its box
                ' text is refreshed, so the low box's own text is ignored.
                AxFvxFPM1.LowCompScoreThresh = AxFvxFPM1.HighCompScoreThresh
                txtLowCompScoreThresh.Text = AxFvxFPM1.HighCompScoreThresh

            Else

                ' Read only when the two thresholds are untied, and then held to 0..100 on its
                ' own.
                checkInt = CInt(txtLowCompScoreThresh.Text)
                If checkInt < 0 Or checkInt > 100 Then
                    If iDispMode = 1 Then
                        MsgBox("スコア閾値は 0～100 の間で入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.LowCompScoreThresh = CInt(txtLowCompScoreThresh.Text)
                End If
            End If

            '''エッジ点誤差範囲は0以上の値
            checkInt = CInt(txtErrWide.Text)
            ' Replaces the fixed 1 written above with the box value; 0 is allowed.
            If checkInt < 0 Then
                If iDispMode = 1 Then
                    MsgBox("エッジ点誤差範囲(粗サーチ)は0以上を入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                End If
                Exit Function
            Else
                AxFvxFPM1.ErrWide = CInt(txtErrWide.Text)
            End If

            '''エリアスコアの設定
            If chkAreaScoreFlag.Checked = True Then
                ' Area-score fields are checked and written only while its box is ticked;
                ' otherwise the matcher keeps its earlier area-score settings.
                areaScoreCalc = 1
                ''誤差範囲X画素は0画素以上の値
                checkInt = CInt(txtAreaScoreErrWideTx.Text)
                ' Tx, Ty, Tq, Ts and the noise weight accept '.', but each is tested after CInt
                ' rounding and stored through CDbl. So "0.4" passes as 0 yet is stored as 0.4, and
                ' only a negative rounded value fails.
                If checkInt < 0 Then
                    If iDispMode = 1 Then
                        MsgBox("誤差範囲X画素は0画素以上を入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.AreaScoreErrWideTx = CDbl(txtAreaScoreErrWideTx.Text)
                End If

                ''誤差範囲Y画素は0画素以上の値
                checkInt = CInt(txtAreaScoreErrWideTy.Text)
                If checkInt < 0 Then
                    If iDispMode = 1 Then
                        MsgBox("誤差範囲Yは0画素以上を入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.AreaScoreErrWideTy = CDbl(txtAreaScoreErrWideTy.Text)
                End If

                ''誤差範囲 回転角は0度以上の値
                checkInt = CInt(txtAreaScoreErrWideTq.Text)
                If checkInt < 0 Then
                    If iDispMode = 1 Then
                        MsgBox("誤差範囲 回転角は0度以上を入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.AreaScoreErrWideTq = CDbl(txtAreaScoreErrWideTq.Text)
                End If

                ''誤差範囲 スケールは0%以上の値
                checkInt = CInt(txtAreaScoreErrWideTs.Text)
                If checkInt < 0 Then
                    If iDispMode = 1 Then
                        MsgBox("誤差範囲 スケールは0%以上を入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.AreaScoreErrWideTs = CDbl(txtAreaScoreErrWideTs.Text)
                End If

                ''エッジ点誤差範囲は0画素以上の値
                checkInt = CInt(txtAreaScoreErrWide.Text)
                If checkInt < 0 Then
                    If iDispMode = 1 Then
                        MsgBox("エッジ点誤差範囲は0画素以上を入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    ' This edge tolerance is stored with CInt, unlike the other area-score
                    ' tolerances.
                    AxFvxFPM1.AreaScoreErrWide = CInt(txtAreaScoreErrWide.Text)
                End If

                '背景ノイズ重み係数は0以上の値
                checkInt = CInt(txtAreaScoreNoiseWeight.Text)
                If checkInt < 0 Then
                    If iDispMode = 1 Then
                        MsgBox("背景ノイズ重み係数は0以上を入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.AreaScoreNoiseWeight = CDbl(txtAreaScoreNoiseWeight.Text)
                End If

                '''''スコア閾値は0～100まで設定可能
                checkInt = CInt(txtAreaScoreThresh.Text)
                ' Same 0..100 range as the other score thresholds.
                If checkInt < 0 Or checkInt > 100 Then
                    If iDispMode = 1 Then
                        MsgBox("スコア閾値は 0～100 の間で入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                Else
                    AxFvxFPM1.AreaScoreThresh = CInt(txtAreaScoreThresh.Text)
                End If
            Else
                areaScoreCalc = 0
            End If


            '回転角は-180～179度まで設定可能
            checkInt = CInt(txtAngleMin.Text)
            width = CInt(txtAngleMax.Text)
            ' Each bound must lie in -180..179 and is tested alone, so min 30 with max -30 passes.
            ' width is reused here to hold the max.
            If checkInt < -180 Or checkInt > 179 Or width < -180 Or width > 179 Then
                If iDispMode = 1 Then
                    MsgBox("回転角は -180～179 の間で入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                End If
                Exit Function
            Else
                AxFvxFPM1.AngleMin = CInt(txtAngleMin.Text)
                AxFvxFPM1.AngleMax = CInt(txtAngleMax.Text)
            End If

            'スケールは50～200
            checkInt = CInt(txtScaleMin.Text)
            width = CInt(txtScaleMax.Text)
            ' Each scale bound must lie in 50..200 and is again tested alone; width now holds the
            ' max scale.
            If checkInt < 50 Or checkInt > 200 Or width < 50 Or width > 200 Then
                If iDispMode = 1 Then
                    MsgBox("スケールは 50～200 の間で入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                End If
                Exit Function
            Else
                AxFvxFPM1.ScaleMin = CInt(txtScaleMin.Text)
                AxFvxFPM1.ScaleMax = CInt(txtScaleMax.Text)
            End If

            'サーチ個数のチェックはしない
            AxFvxFPM1.SearchNum = CInt(txtSearchNum.Text)


            'チェックあり
            If chkRefineFlag.Checked = True Then
                ' SearchNum was just written without a check. ExecuteFlag becomes 1 before the
                ' refine tolerance is tested, so a rejected tolerance returns -1 with refine
                ' already on in the matcher.
                AxFvxFPM1.ExecuteFlag = 1
                checkInt = 1

                ''エッジ点誤差範囲(精密補正)は0以上
                checkInt = CInt(txtRefineErrWide.Text)
                ' A negative refine tolerance is rejected; 0 and above replace the forced 1.
                If checkInt < 0 Then
                    If iDispMode = 1 Then
                        MsgBox("エッジ点誤差範囲は 0以上の値を入力してください", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
                    End If
                    Exit Function
                End If
                AxFvxFPM1.RefineErrWide = CInt(txtRefineErrWide.Text)
            Else
                '精密補正をやらない
                AxFvxFPM1.ExecuteFlag = 0
                checkInt = 0
            End If

            ' Reached only when every check passed.
            fnParamaterSet = 0
        Catch ex As Exception
            AxFvxFPM1.GetErrReport(errCode)
            ' Any iDispMode other than 1 also suppresses this message, so the caller sees only -2.
            If iDispMode = 1 Then
                MsgBox(GetFPMErrMesg(errCode), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エラー")
            End If
            fnParamaterSet = -2
        End Try
        Exit Function
    End Function

    '----------------------------------------------------------------------
    '		エッジ表示用
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Public Sub subEdgDisp(ByVal kind As Integer, ByVal mode As Integer)
        ' Draws or clears edge points. Modes 1 and 2 first run fnParamaterSet(1), so edges use the
        ' current box values. Kind 0 then takes edges from the current image onto layer 1 of the
        ' main display with the area in blue; any other kind takes them from the pattern onto
        ' FrmPtnDisp and redraws its centre mark, and mode 2 clears that form first. Any other
        ' mode only clears the chosen display. Errors produce no message: the inner Catch only
        ' reads codes, and the outer one just exits.
        Dim EdgeResultGroup As FvEdgeResultGroup
        Dim SearchResult As FvPoint
        Dim Edge As FvPointGroup
        Dim ret As Integer
        Dim errCode As Integer

        EdgeResultGroup = New FvEdgeResultGroup
        Edge = New FvPointGroup
        SearchResult = New FvPoint
        Try
            '表示をクリアする
            Edge.Clear(-1)
            If mode = 1 Or mode = 2 Then
                ret = fnParamaterSet(1)
                ' A rejected or failed parameter set leaves the displays untouched.
                If ret = -1 Or ret = -2 Then
                    EdgeResultGroup = Nothing
                    Edge = Nothing
                    SearchResult = Nothing
                    Exit Sub
                End If

                If kind = 0 Then
                    ' Layer 1 is cleared before redrawing so repeated previews do not pile up,
                    ' while results on layer 0 remain.
                    AxFvxDisplayEx1.ClearOverlay(1)
                    AxFvxDisplayEx1.PenColor = System.Drawing.Color.FromArgb(0, 0, 255)
                    AxFvxDisplayEx1.DrawData(1, m_ExeRegion)


                    ' Edge colour shows the filter: green for sigmoid (0) and magenta for Sobel.
                    If AxFvxFPM1.SelectFilter = 0 Then
                        AxFvxDisplayEx1.PenColor = System.Drawing.Color.FromArgb(0, 255, 0)
                    Else
                        AxFvxDisplayEx1.PenColor = System.Drawing.Color.FromArgb(255, 10, 255)
                    End If

                    AxFvxFPM1.GetEdgeData(AxFvxImage1.GetOcx, Edge)
                    AxFvxDisplayEx1.DrawData(1, Edge)
                Else
                    Try
                        If mode = 2 Then
                            ' Only mode 2 clears the pattern form, so mode 1 with a non-zero kind
                            ' draws over what is already there.
                            FrmPtnDisp.AxFvxDisplayEx1.ClearOverlay()
                        End If

                        If AxFvxFPM1.SelectFilter = 0 Then
                            FrmPtnDisp.AxFvxDisplayEx1.PenColor = Color.FromArgb(0, 255, 0)
                        Else
                            FrmPtnDisp.AxFvxDisplayEx1.PenColor = Color.FromArgb(255, 10, 255)
                        End If

                        ' Edges here come from the pattern object and are drawn on the preview
                        ' form's layer 0.
                        AxFvxFPM1.GetEdgeData(AxFvxPattern1.GetOcx, Edge)
                        FrmPtnDisp.AxFvxDisplayEx1.DrawData(0, Edge)

                        FrmPtnDisp.subPatanCenterMarkDisp()
                    Catch ex As Exception
                        ' Codes are read from both controls but never shown, so a failed pattern
                        ' preview ends without a message.
                        FrmPtnDisp.AxFvxDisplayEx1.GetErrReport(errCode)
                        AxFvxFPM1.GetErrReport(errCode)
                    End Try
                End If

            Else
                If kind = 0 Then
                    ' Clear path for modes other than 1 and 2: kind 0 clears the main display, any
                    ' other kind the pattern form's display.
                    AxFvxDisplayEx1.ClearOverlay()
                Else
                    FrmPtnDisp.AxFvxDisplayEx1.ClearOverlay()
                End If
            End If
            EdgeResultGroup = Nothing
            Edge = Nothing
            SearchResult = Nothing
        Catch ex As Exception
            EdgeResultGroup = Nothing
            Edge = Nothing
            SearchResult = Nothing
            Exit Sub
        End Try
    End Sub

    '----------------------------------------------------------------------
    '		リサイズ
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub frmMain_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' Skipped while minimized, when the form's small size would give too-small or negative
        ' control sizes. The display takes the form's width less its left edge and 20 px, and its
        ' height less the result box and 55 px.
        If Not Me.WindowState = FormWindowState.Minimized Then
            AxFvxDisplayEx1.Width = Me.Width - AxFvxDisplayEx1.Left - 20
            AxFvxDisplayEx1.Height = Me.Height - AxFvxDisplayEx1.Top - txtResult.Height - 55
            ' The result box is 100 px narrower than the display, leaving room for the lower-right
            ' group beside it. For example, a display 804 wide gives a result box 704 wide, with
            ' the group placed 10 px to its right.
            txtResult.Width = AxFvxDisplayEx1.Width - 100
            txtResult.Top = AxFvxDisplayEx1.Top + AxFvxDisplayEx1.Height + 10
            FrmRightDown.Top = txtResult.Top
            FrmRightDown.Left = txtResult.Left + txtResult.Width + 10
        End If
    End Sub

    '----------------------------------------------------------------------
    '		エリアスコアの設定（有効・無効）
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub chkAreaScoreFlag_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAreaScoreFlag.CheckedChanged
        ' Forwards the tick state to subAreaScoreEnable. fnParamaterSet and cmdExecute read the
        ' same box to decide whether area score is set and run.
        Dim frag As Boolean

        If chkAreaScoreFlag.Checked = True Then
            frag = True
        Else
            frag = False
        End If

        subAreaScoreEnable(frag)
    End Sub

    '----------------------------------------------------------------------
    '		エリアスコアの有効・無効設定
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub subAreaScoreEnable(ByVal value As Boolean)
        ' Enables or disables both area-score groups, their seven text boxes and their seven
        ' labels together.
        FrmAreaScore.Enabled = value
        frmAreaScorePosi.Enabled = value
        txtAreaScoreErrWideTx.Enabled = value
        txtAreaScoreErrWideTy.Enabled = value
        txtAreaScoreErrWideTs.Enabled = value
        txtAreaScoreErrWideTq.Enabled = value
        txtAreaScoreErrWide.Enabled = value
        txtAreaScoreNoiseWeight.Enabled = value
        txtAreaScoreThresh.Enabled = value

        lblAreaScoreErrWideTx.Enabled = value
        lblAreaScoreErrWideTy.Enabled = value
        lblAreaScoreErrWideTs.Enabled = value
        lblAreaScoreErrWideTq.Enabled = value
        lblAreaScoreErrWide.Enabled = value
        lblAreaScoreNoiseWeight.Enabled = value
        lblAreaScoreThresh.Enabled = value
    End Sub

    '----------------------------------------------------------------------
    '		回転角設定(KeyPress)追加       
    '	引数		:    Sender As Object
    '         		 e As System.Windows.Forms.KeyPressEventArgs
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtAngleMax_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAngleMax.KeyPress
        ' Only typed digits, the minus sign and backspace get through. The minus allows
        ' negative angles down to -180.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = "-"c Or e.KeyChar = ControlChars.Back) Then
            ' Handled=False lets the key reach the box.
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		回転角設定(KeyPress)追加      
    '	引数		:    Sender As Object
    '            	 	 e As System.Windows.Forms.KeyPressEventArgs
    '	戻り値		: なし
    '----------------------------------------------------------------------
    Private Sub txtAngleMin_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAngleMin.KeyPress
        ' Same filter as the max box. Each key is tested alone, so '-' can be typed anywhere, as
        ' in "1-2"; fnParamaterSet's CInt then throws and returns -2.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = "-"c Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		エッジ点誤差範囲はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtAreaScoreErrWide_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAreaScoreErrWide.KeyPress
        ' Integer-only box: digits and backspace get through, and '.' or '-' is dropped.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		誤差範囲 回転角はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtAreaScoreErrWideTq_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAreaScoreErrWideTq.KeyPress
        ' Fractional tolerances accept '.' any number of times. Text such as "1.2.3" makes the
        ' conversions in fnParamaterSet throw, giving -2.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back Or e.KeyChar = "."c) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		誤差範囲 画像間スケール変化比(%単位)はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtAreaScoreErrWideTs_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAreaScoreErrWideTs.KeyPress
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back Or e.KeyChar = "."c) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '	誤差範囲 X方向はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtAreaScoreErrWideTx_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAreaScoreErrWideTx.KeyPress
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back Or e.KeyChar = "."c) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '	誤差範囲 Y方向はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtAreaScoreErrWideTy_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAreaScoreErrWideTy.KeyPress
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back Or e.KeyChar = "."c) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		背景ノイズ重み係数はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtAreaScoreNoiseWeight_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAreaScoreNoiseWeight.KeyPress
        ' The noise weight may be fractional, which fits its CDbl storage.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back Or e.KeyChar = "."c) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		エリアスコア閾値はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtAreaScoreThresh_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAreaScoreThresh.KeyPress
        ' Digits only; the 0..100 range is enforced in fnParamaterSet, not here.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		圧縮度はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtCompRate_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompRate.KeyPress
        ' Digits only; the 0..5 range is enforced in fnParamaterSet.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		フィルタ片幅はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtCorrEdge_NmsLength_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCorrEdge_NmsLength.KeyPress
        ' The box stays disabled and shows the derived NMS length, so it takes typing only after
        ' it is enabled.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		エッジ点誤差範囲はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtErrWide_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtErrWide.KeyPress
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		高圧縮率スコア閾値はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtHighCompScoreThresh_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHighCompScoreThresh.KeyPress
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		低圧縮率スコア閾値はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtLowCompScoreThresh_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLowCompScoreThresh.KeyPress
        ' The low threshold box is editable only while the tie box is unticked.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		エッジ点誤差範囲はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtRefineErrWide_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefineErrWide.KeyPress
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		補正用エッジスコア閾値はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtRefineScoreThresh_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefineScoreThresh.KeyPress
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		局所領域の大きさはKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtRegionHeight_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRegionHeight.KeyPress
        ' Region sizes take digits only. Oddness, order and the 255 area limit are checked in
        ' fnParamaterSet.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		局所領域の大きさはKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtRegionWidth_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRegionWidth.KeyPress
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		スケールはKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtScaleMax_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScaleMax.KeyPress
        ' Scale boxes take digits only, so a negative scale cannot be typed; the 50..200 range is
        ' checked later.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		スケールはKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtScaleMin_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScaleMin.KeyPress
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		サーチ個数は任意整数のため，入力方法は何でも良いのでは・・・
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtSearchNum_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchNum.KeyPress
        ' Digits only. This is the one value that fnParamaterSet writes without a range check.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		エッジしきい値はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtSigmoidEdgeThresh_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSigmoidEdgeThresh.KeyPress
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		曲線形状パラメータΚはKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtSigmoidK_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSigmoidK.KeyPress
        ' Digits only, so K can only be typed as a whole number, even though it is converted with
        ' CDbl.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		エッジ閾値はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtSobelEdgeThresh_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSobelEdgeThresh.KeyPress
        ' Digits only; 0..1023 is checked in fnParamaterSet.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		フィルタサイズはKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtSobelNmsLength_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSobelNmsLength.KeyPress
        ' Digits only; 1..255 is checked in fnParamaterSet.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '----------------------------------------------------------------------
    '		分散しきい値はKeyPress等で入力制限をかける必要あり
    '	引数		:なし
    '	戻り値		:なし
    '----------------------------------------------------------------------
    Private Sub txtVarThresh_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVarThresh.KeyPress
        ' Digits only, so a negative variance can only reach the check through text set by code.
        If (("0"c <= e.KeyChar And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = False
        Else
            e.Handled = True     'KeyPressイベントを発生させない
        End If
    End Sub

    '------------------------------------------------------------
    '	高圧縮率スコア閾値のチェックボックスが変更されたときの処理
    '	引数		: なし
    '	戻り値		: なし
    '------------------------------------------------------------
    Private Sub chkHighCompScoreThresh_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHighCompScoreThresh.CheckedChanged
        ' Unticking lets the user edit the low threshold. Ticking locks it, and fnParamaterSet
        ' then copies the high value into it.
        If chkHighCompScoreThresh.Checked = False Then
            txtLowCompScoreThresh.Enabled = True

        Else
            txtLowCompScoreThresh.Enabled = False
        End If
    End Sub
End Class
End Namespace
