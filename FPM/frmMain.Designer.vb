Namespace FPM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMain
	Inherits System.Windows.Forms.Form

	'Form は Dispose をオーバーライドして、コンポーネントの一覧をクリーンアップします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
		Me.cmdGrab = New System.Windows.Forms.Button
		Me.cmdLoadImage = New System.Windows.Forms.Button
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.tabPage1 = New System.Windows.Forms.TabPage
		Me.FrmSobel = New System.Windows.Forms.GroupBox
		Me.txtSobelEdgeThresh = New System.Windows.Forms.TextBox
		Me.Label19 = New System.Windows.Forms.Label
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.txtScaleMax = New System.Windows.Forms.TextBox
		Me.txtScaleMin = New System.Windows.Forms.TextBox
		Me.txtAngleMax = New System.Windows.Forms.TextBox
		Me.txtAngleMin = New System.Windows.Forms.TextBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.GroupBox4 = New System.Windows.Forms.GroupBox
		Me.txtSearchNum = New System.Windows.Forms.TextBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.cmdExeRegion = New System.Windows.Forms.Button
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.txtAreaScoreThresh = New System.Windows.Forms.TextBox
		Me.txtRefineScoreThresh = New System.Windows.Forms.TextBox
		Me.lblAreaScoreThresh = New System.Windows.Forms.Label
		Me.chkAreaScoreFlag = New System.Windows.Forms.CheckBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.chkRefineFlag = New System.Windows.Forms.CheckBox
		Me.txtHighCompScoreThresh = New System.Windows.Forms.TextBox
		Me.txtCompRate = New System.Windows.Forms.TextBox
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.cmbFilterSelect = New System.Windows.Forms.ComboBox
		Me.FrmSigmoido = New System.Windows.Forms.GroupBox
		Me.txtSigmoidEdgeThresh = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.txtVarThresh = New System.Windows.Forms.TextBox
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.txtRegionWidth = New System.Windows.Forms.TextBox
		Me.tabPage2 = New System.Windows.Forms.TabPage
		Me.GroupBox8 = New System.Windows.Forms.GroupBox
		Me.frmSobelDetail = New System.Windows.Forms.GroupBox
		Me.txtSobelNmsLength = New System.Windows.Forms.TextBox
		Me.Label23 = New System.Windows.Forms.Label
		Me.frmSigmoidoDetail = New System.Windows.Forms.GroupBox
		Me.txtCorrEdge_NmsLength = New System.Windows.Forms.TextBox
		Me.txtRegionHeight = New System.Windows.Forms.TextBox
		Me.txtSigmoidK = New System.Windows.Forms.TextBox
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.tabpage3 = New System.Windows.Forms.TabPage
		Me.FrmAreaScore = New System.Windows.Forms.GroupBox
		Me.txtAreaScoreNoiseWeight = New System.Windows.Forms.TextBox
		Me.txtAreaScoreErrWide = New System.Windows.Forms.TextBox
		Me.lblAreaScoreNoiseWeight = New System.Windows.Forms.Label
		Me.lblAreaScoreErrWide = New System.Windows.Forms.Label
		Me.frmAreaScorePosi = New System.Windows.Forms.GroupBox
		Me.lblAreaScoreErrWideTs = New System.Windows.Forms.Label
		Me.lblAreaScoreErrWideTy = New System.Windows.Forms.Label
		Me.txtAreaScoreErrWideTs = New System.Windows.Forms.TextBox
		Me.txtAreaScoreErrWideTq = New System.Windows.Forms.TextBox
		Me.txtAreaScoreErrWideTy = New System.Windows.Forms.TextBox
		Me.txtAreaScoreErrWideTx = New System.Windows.Forms.TextBox
		Me.lblAreaScoreErrWideTq = New System.Windows.Forms.Label
		Me.lblAreaScoreErrWideTx = New System.Windows.Forms.Label
		Me.frmRefine = New System.Windows.Forms.GroupBox
		Me.txtRefineErrWide = New System.Windows.Forms.TextBox
		Me.lblRefineErrWide = New System.Windows.Forms.Label
		Me.GroupBox11 = New System.Windows.Forms.GroupBox
		Me.chkHighCompScoreThresh = New System.Windows.Forms.CheckBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtErrWide = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtLowCompScoreThresh = New System.Windows.Forms.TextBox
		Me.CmdImageEdgeDisp = New System.Windows.Forms.Button
		Me.cmdImageCls = New System.Windows.Forms.Button
		Me.GroupBox5 = New System.Windows.Forms.GroupBox
		Me.cmdSavePattern = New System.Windows.Forms.Button
		Me.cmdLoadPattern = New System.Windows.Forms.Button
		Me.cmdDispCenterMark = New System.Windows.Forms.Button
		Me.cmdSetPatternMask = New System.Windows.Forms.Button
		Me.cmdDispPattern = New System.Windows.Forms.Button
		Me.cmdSetPattern = New System.Windows.Forms.Button
		Me.cmdExecute = New System.Windows.Forms.Button
		Me.FrmRightDown = New System.Windows.Forms.GroupBox
		Me.chkAscope = New System.Windows.Forms.CheckBox
		Me.cmdResultTextClear = New System.Windows.Forms.Button
		Me.cmdSaveImage = New System.Windows.Forms.Button
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.HScroll1 = New System.Windows.Forms.HScrollBar
		Me.lblImageScale = New System.Windows.Forms.Label
		Me.txtResult = New System.Windows.Forms.TextBox
		Me.AxFvxPerformanceCounter1 = New AxFVXCOMPERFORMANCECOUNTERLib.AxFvxPerformanceCounter
		Me.AxFvxROI1 = New AxFVXCOMROILib.AxFvxROI
		Me.AxFvxROI2 = New AxFVXCOMROILib.AxFvxROI
		Me.AxFvxPattern1 = New AxCalnoNia.AxFvxPattern
		Me.AxFvxVideo1 = New AxFVXCOMVIDEOLib.AxFvxVideo
		Me.AxFvxImage1 = New AxFVXCOMIMAGELib.AxFvxImage
		Me.AxFvxFileAccess1 = New AxFVXCOMFILEACCESSLib.AxFvxFileAccess
		Me.AxFvxDisplayEx1 = New AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
		Me.AxFvxFPM1 = New AxFVXCOMFPMLib.AxFvxFPM
		Me.TabControl1.SuspendLayout()
		Me.tabPage1.SuspendLayout()
		Me.FrmSobel.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.FrmSigmoido.SuspendLayout()
		Me.tabPage2.SuspendLayout()
		Me.GroupBox8.SuspendLayout()
		Me.frmSobelDetail.SuspendLayout()
		Me.frmSigmoidoDetail.SuspendLayout()
		Me.tabpage3.SuspendLayout()
		Me.FrmAreaScore.SuspendLayout()
		Me.frmAreaScorePosi.SuspendLayout()
		Me.frmRefine.SuspendLayout()
		Me.GroupBox11.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.FrmRightDown.SuspendLayout()
		CType(Me.AxFvxPerformanceCounter1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AxFvxROI1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AxFvxROI2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AxFvxPattern1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AxFvxVideo1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AxFvxImage1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AxFvxFileAccess1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AxFvxDisplayEx1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AxFvxFPM1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdGrab
		'
		resources.ApplyResources(Me.cmdGrab, "cmdGrab")
		Me.cmdGrab.Name = "cmdGrab"
		Me.cmdGrab.UseVisualStyleBackColor = True
		'
		'cmdLoadImage
		'
		resources.ApplyResources(Me.cmdLoadImage, "cmdLoadImage")
		Me.cmdLoadImage.Name = "cmdLoadImage"
		Me.cmdLoadImage.UseVisualStyleBackColor = True
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.tabPage1)
		Me.TabControl1.Controls.Add(Me.tabPage2)
		Me.TabControl1.Controls.Add(Me.tabpage3)
		resources.ApplyResources(Me.TabControl1, "TabControl1")
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		'
		'tabPage1
		'
		Me.tabPage1.Controls.Add(Me.FrmSobel)
		Me.tabPage1.Controls.Add(Me.GroupBox2)
		Me.tabPage1.Controls.Add(Me.Label6)
		Me.tabPage1.Controls.Add(Me.cmbFilterSelect)
		Me.tabPage1.Controls.Add(Me.FrmSigmoido)
		resources.ApplyResources(Me.tabPage1, "tabPage1")
		Me.tabPage1.Name = "tabPage1"
		Me.tabPage1.UseVisualStyleBackColor = True
		'
		'FrmSobel
		'
		Me.FrmSobel.Controls.Add(Me.txtSobelEdgeThresh)
		Me.FrmSobel.Controls.Add(Me.Label19)
		resources.ApplyResources(Me.FrmSobel, "FrmSobel")
		Me.FrmSobel.Name = "FrmSobel"
		Me.FrmSobel.TabStop = False
		'
		'txtSobelEdgeThresh
		'
		resources.ApplyResources(Me.txtSobelEdgeThresh, "txtSobelEdgeThresh")
		Me.txtSobelEdgeThresh.Name = "txtSobelEdgeThresh"
		'
		'Label19
		'
		resources.ApplyResources(Me.Label19, "Label19")
		Me.Label19.Name = "Label19"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.Label18)
		Me.GroupBox2.Controls.Add(Me.Label17)
		Me.GroupBox2.Controls.Add(Me.txtScaleMax)
		Me.GroupBox2.Controls.Add(Me.txtScaleMin)
		Me.GroupBox2.Controls.Add(Me.txtAngleMax)
		Me.GroupBox2.Controls.Add(Me.txtAngleMin)
		Me.GroupBox2.Controls.Add(Me.Label14)
		Me.GroupBox2.Controls.Add(Me.Label13)
		Me.GroupBox2.Controls.Add(Me.GroupBox4)
		Me.GroupBox2.Controls.Add(Me.GroupBox3)
		Me.GroupBox2.Controls.Add(Me.txtHighCompScoreThresh)
		Me.GroupBox2.Controls.Add(Me.txtCompRate)
		Me.GroupBox2.Controls.Add(Me.Label11)
		Me.GroupBox2.Controls.Add(Me.Label10)
		resources.ApplyResources(Me.GroupBox2, "GroupBox2")
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.TabStop = False
		'
		'Label18
		'
		resources.ApplyResources(Me.Label18, "Label18")
		Me.Label18.Name = "Label18"
		'
		'Label17
		'
		resources.ApplyResources(Me.Label17, "Label17")
		Me.Label17.Name = "Label17"
		'
		'txtScaleMax
		'
		resources.ApplyResources(Me.txtScaleMax, "txtScaleMax")
		Me.txtScaleMax.Name = "txtScaleMax"
		'
		'txtScaleMin
		'
		resources.ApplyResources(Me.txtScaleMin, "txtScaleMin")
		Me.txtScaleMin.Name = "txtScaleMin"
		'
		'txtAngleMax
		'
		resources.ApplyResources(Me.txtAngleMax, "txtAngleMax")
		Me.txtAngleMax.Name = "txtAngleMax"
		'
		'txtAngleMin
		'
		resources.ApplyResources(Me.txtAngleMin, "txtAngleMin")
		Me.txtAngleMin.Name = "txtAngleMin"
		'
		'Label14
		'
		resources.ApplyResources(Me.Label14, "Label14")
		Me.Label14.Name = "Label14"
		'
		'Label13
		'
		resources.ApplyResources(Me.Label13, "Label13")
		Me.Label13.Name = "Label13"
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.txtSearchNum)
		Me.GroupBox4.Controls.Add(Me.Label12)
		Me.GroupBox4.Controls.Add(Me.cmdExeRegion)
		resources.ApplyResources(Me.GroupBox4, "GroupBox4")
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.TabStop = False
		'
		'txtSearchNum
		'
		resources.ApplyResources(Me.txtSearchNum, "txtSearchNum")
		Me.txtSearchNum.Name = "txtSearchNum"
		'
		'Label12
		'
		resources.ApplyResources(Me.Label12, "Label12")
		Me.Label12.Name = "Label12"
		'
		'cmdExeRegion
		'
		resources.ApplyResources(Me.cmdExeRegion, "cmdExeRegion")
		Me.cmdExeRegion.Name = "cmdExeRegion"
		Me.cmdExeRegion.UseVisualStyleBackColor = True
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.txtAreaScoreThresh)
		Me.GroupBox3.Controls.Add(Me.txtRefineScoreThresh)
		Me.GroupBox3.Controls.Add(Me.lblAreaScoreThresh)
		Me.GroupBox3.Controls.Add(Me.chkAreaScoreFlag)
		Me.GroupBox3.Controls.Add(Me.Label15)
		Me.GroupBox3.Controls.Add(Me.chkRefineFlag)
		resources.ApplyResources(Me.GroupBox3, "GroupBox3")
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.TabStop = False
		'
		'txtAreaScoreThresh
		'
		resources.ApplyResources(Me.txtAreaScoreThresh, "txtAreaScoreThresh")
		Me.txtAreaScoreThresh.Name = "txtAreaScoreThresh"
		'
		'txtRefineScoreThresh
		'
		resources.ApplyResources(Me.txtRefineScoreThresh, "txtRefineScoreThresh")
		Me.txtRefineScoreThresh.Name = "txtRefineScoreThresh"
		'
		'lblAreaScoreThresh
		'
		resources.ApplyResources(Me.lblAreaScoreThresh, "lblAreaScoreThresh")
		Me.lblAreaScoreThresh.Name = "lblAreaScoreThresh"
		'
		'chkAreaScoreFlag
		'
		resources.ApplyResources(Me.chkAreaScoreFlag, "chkAreaScoreFlag")
		Me.chkAreaScoreFlag.Name = "chkAreaScoreFlag"
		Me.chkAreaScoreFlag.UseVisualStyleBackColor = True
		'
		'Label15
		'
		resources.ApplyResources(Me.Label15, "Label15")
		Me.Label15.Name = "Label15"
		'
		'chkRefineFlag
		'
		resources.ApplyResources(Me.chkRefineFlag, "chkRefineFlag")
		Me.chkRefineFlag.Name = "chkRefineFlag"
		Me.chkRefineFlag.UseVisualStyleBackColor = True
		'
		'txtHighCompScoreThresh
		'
		resources.ApplyResources(Me.txtHighCompScoreThresh, "txtHighCompScoreThresh")
		Me.txtHighCompScoreThresh.Name = "txtHighCompScoreThresh"
		'
		'txtCompRate
		'
		resources.ApplyResources(Me.txtCompRate, "txtCompRate")
		Me.txtCompRate.Name = "txtCompRate"
		'
		'Label11
		'
		resources.ApplyResources(Me.Label11, "Label11")
		Me.Label11.Name = "Label11"
		'
		'Label10
		'
		resources.ApplyResources(Me.Label10, "Label10")
		Me.Label10.Name = "Label10"
		'
		'Label6
		'
		resources.ApplyResources(Me.Label6, "Label6")
		Me.Label6.Name = "Label6"
		'
		'cmbFilterSelect
		'
		Me.cmbFilterSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbFilterSelect.FormattingEnabled = True
		Me.cmbFilterSelect.Items.AddRange(New Object() {resources.GetString("cmbFilterSelect.Items"), resources.GetString("cmbFilterSelect.Items1")})
		resources.ApplyResources(Me.cmbFilterSelect, "cmbFilterSelect")
		Me.cmbFilterSelect.Name = "cmbFilterSelect"
		'
		'FrmSigmoido
		'
		Me.FrmSigmoido.Controls.Add(Me.txtSigmoidEdgeThresh)
		Me.FrmSigmoido.Controls.Add(Me.Label9)
		Me.FrmSigmoido.Controls.Add(Me.txtVarThresh)
		Me.FrmSigmoido.Controls.Add(Me.Label8)
		Me.FrmSigmoido.Controls.Add(Me.Label7)
		Me.FrmSigmoido.Controls.Add(Me.txtRegionWidth)
		resources.ApplyResources(Me.FrmSigmoido, "FrmSigmoido")
		Me.FrmSigmoido.Name = "FrmSigmoido"
		Me.FrmSigmoido.TabStop = False
		'
		'txtSigmoidEdgeThresh
		'
		resources.ApplyResources(Me.txtSigmoidEdgeThresh, "txtSigmoidEdgeThresh")
		Me.txtSigmoidEdgeThresh.Name = "txtSigmoidEdgeThresh"
		'
		'Label9
		'
		resources.ApplyResources(Me.Label9, "Label9")
		Me.Label9.Name = "Label9"
		'
		'txtVarThresh
		'
		resources.ApplyResources(Me.txtVarThresh, "txtVarThresh")
		Me.txtVarThresh.Name = "txtVarThresh"
		'
		'Label8
		'
		resources.ApplyResources(Me.Label8, "Label8")
		Me.Label8.Name = "Label8"
		'
		'Label7
		'
		resources.ApplyResources(Me.Label7, "Label7")
		Me.Label7.Name = "Label7"
		'
		'txtRegionWidth
		'
		resources.ApplyResources(Me.txtRegionWidth, "txtRegionWidth")
		Me.txtRegionWidth.Name = "txtRegionWidth"
		'
		'tabPage2
		'
		Me.tabPage2.Controls.Add(Me.GroupBox8)
		resources.ApplyResources(Me.tabPage2, "tabPage2")
		Me.tabPage2.Name = "tabPage2"
		Me.tabPage2.UseVisualStyleBackColor = True
		'
		'GroupBox8
		'
		Me.GroupBox8.Controls.Add(Me.frmSobelDetail)
		Me.GroupBox8.Controls.Add(Me.frmSigmoidoDetail)
		resources.ApplyResources(Me.GroupBox8, "GroupBox8")
		Me.GroupBox8.Name = "GroupBox8"
		Me.GroupBox8.TabStop = False
		'
		'frmSobelDetail
		'
		Me.frmSobelDetail.Controls.Add(Me.txtSobelNmsLength)
		Me.frmSobelDetail.Controls.Add(Me.Label23)
		resources.ApplyResources(Me.frmSobelDetail, "frmSobelDetail")
		Me.frmSobelDetail.Name = "frmSobelDetail"
		Me.frmSobelDetail.TabStop = False
		'
		'txtSobelNmsLength
		'
		resources.ApplyResources(Me.txtSobelNmsLength, "txtSobelNmsLength")
		Me.txtSobelNmsLength.Name = "txtSobelNmsLength"
		'
		'Label23
		'
		resources.ApplyResources(Me.Label23, "Label23")
		Me.Label23.Name = "Label23"
		'
		'frmSigmoidoDetail
		'
		Me.frmSigmoidoDetail.Controls.Add(Me.txtCorrEdge_NmsLength)
		Me.frmSigmoidoDetail.Controls.Add(Me.txtRegionHeight)
		Me.frmSigmoidoDetail.Controls.Add(Me.txtSigmoidK)
		Me.frmSigmoidoDetail.Controls.Add(Me.Label22)
		Me.frmSigmoidoDetail.Controls.Add(Me.Label21)
		Me.frmSigmoidoDetail.Controls.Add(Me.Label20)
		resources.ApplyResources(Me.frmSigmoidoDetail, "frmSigmoidoDetail")
		Me.frmSigmoidoDetail.Name = "frmSigmoidoDetail"
		Me.frmSigmoidoDetail.TabStop = False
		'
		'txtCorrEdge_NmsLength
		'
		resources.ApplyResources(Me.txtCorrEdge_NmsLength, "txtCorrEdge_NmsLength")
		Me.txtCorrEdge_NmsLength.Name = "txtCorrEdge_NmsLength"
		'
		'txtRegionHeight
		'
		resources.ApplyResources(Me.txtRegionHeight, "txtRegionHeight")
		Me.txtRegionHeight.Name = "txtRegionHeight"
		'
		'txtSigmoidK
		'
		resources.ApplyResources(Me.txtSigmoidK, "txtSigmoidK")
		Me.txtSigmoidK.Name = "txtSigmoidK"
		'
		'Label22
		'
		resources.ApplyResources(Me.Label22, "Label22")
		Me.Label22.Name = "Label22"
		'
		'Label21
		'
		resources.ApplyResources(Me.Label21, "Label21")
		Me.Label21.Name = "Label21"
		'
		'Label20
		'
		resources.ApplyResources(Me.Label20, "Label20")
		Me.Label20.Name = "Label20"
		'
		'tabpage3
		'
		Me.tabpage3.Controls.Add(Me.FrmAreaScore)
		Me.tabpage3.Controls.Add(Me.frmRefine)
		Me.tabpage3.Controls.Add(Me.GroupBox11)
		resources.ApplyResources(Me.tabpage3, "tabpage3")
		Me.tabpage3.Name = "tabpage3"
		Me.tabpage3.UseVisualStyleBackColor = True
		'
		'FrmAreaScore
		'
		Me.FrmAreaScore.Controls.Add(Me.txtAreaScoreNoiseWeight)
		Me.FrmAreaScore.Controls.Add(Me.txtAreaScoreErrWide)
		Me.FrmAreaScore.Controls.Add(Me.lblAreaScoreNoiseWeight)
		Me.FrmAreaScore.Controls.Add(Me.lblAreaScoreErrWide)
		Me.FrmAreaScore.Controls.Add(Me.frmAreaScorePosi)
		resources.ApplyResources(Me.FrmAreaScore, "FrmAreaScore")
		Me.FrmAreaScore.Name = "FrmAreaScore"
		Me.FrmAreaScore.TabStop = False
		'
		'txtAreaScoreNoiseWeight
		'
		resources.ApplyResources(Me.txtAreaScoreNoiseWeight, "txtAreaScoreNoiseWeight")
		Me.txtAreaScoreNoiseWeight.Name = "txtAreaScoreNoiseWeight"
		'
		'txtAreaScoreErrWide
		'
		resources.ApplyResources(Me.txtAreaScoreErrWide, "txtAreaScoreErrWide")
		Me.txtAreaScoreErrWide.Name = "txtAreaScoreErrWide"
		'
		'lblAreaScoreNoiseWeight
		'
		resources.ApplyResources(Me.lblAreaScoreNoiseWeight, "lblAreaScoreNoiseWeight")
		Me.lblAreaScoreNoiseWeight.Name = "lblAreaScoreNoiseWeight"
		'
		'lblAreaScoreErrWide
		'
		resources.ApplyResources(Me.lblAreaScoreErrWide, "lblAreaScoreErrWide")
		Me.lblAreaScoreErrWide.Name = "lblAreaScoreErrWide"
		'
		'frmAreaScorePosi
		'
		Me.frmAreaScorePosi.Controls.Add(Me.lblAreaScoreErrWideTs)
		Me.frmAreaScorePosi.Controls.Add(Me.lblAreaScoreErrWideTy)
		Me.frmAreaScorePosi.Controls.Add(Me.txtAreaScoreErrWideTs)
		Me.frmAreaScorePosi.Controls.Add(Me.txtAreaScoreErrWideTq)
		Me.frmAreaScorePosi.Controls.Add(Me.txtAreaScoreErrWideTy)
		Me.frmAreaScorePosi.Controls.Add(Me.txtAreaScoreErrWideTx)
		Me.frmAreaScorePosi.Controls.Add(Me.lblAreaScoreErrWideTq)
		Me.frmAreaScorePosi.Controls.Add(Me.lblAreaScoreErrWideTx)
		resources.ApplyResources(Me.frmAreaScorePosi, "frmAreaScorePosi")
		Me.frmAreaScorePosi.Name = "frmAreaScorePosi"
		Me.frmAreaScorePosi.TabStop = False
		'
		'lblAreaScoreErrWideTs
		'
		resources.ApplyResources(Me.lblAreaScoreErrWideTs, "lblAreaScoreErrWideTs")
		Me.lblAreaScoreErrWideTs.Name = "lblAreaScoreErrWideTs"
		'
		'lblAreaScoreErrWideTy
		'
		resources.ApplyResources(Me.lblAreaScoreErrWideTy, "lblAreaScoreErrWideTy")
		Me.lblAreaScoreErrWideTy.Name = "lblAreaScoreErrWideTy"
		'
		'txtAreaScoreErrWideTs
		'
		resources.ApplyResources(Me.txtAreaScoreErrWideTs, "txtAreaScoreErrWideTs")
		Me.txtAreaScoreErrWideTs.Name = "txtAreaScoreErrWideTs"
		'
		'txtAreaScoreErrWideTq
		'
		resources.ApplyResources(Me.txtAreaScoreErrWideTq, "txtAreaScoreErrWideTq")
		Me.txtAreaScoreErrWideTq.Name = "txtAreaScoreErrWideTq"
		'
		'txtAreaScoreErrWideTy
		'
		resources.ApplyResources(Me.txtAreaScoreErrWideTy, "txtAreaScoreErrWideTy")
		Me.txtAreaScoreErrWideTy.Name = "txtAreaScoreErrWideTy"
		'
		'txtAreaScoreErrWideTx
		'
		resources.ApplyResources(Me.txtAreaScoreErrWideTx, "txtAreaScoreErrWideTx")
		Me.txtAreaScoreErrWideTx.Name = "txtAreaScoreErrWideTx"
		'
		'lblAreaScoreErrWideTq
		'
		resources.ApplyResources(Me.lblAreaScoreErrWideTq, "lblAreaScoreErrWideTq")
		Me.lblAreaScoreErrWideTq.Name = "lblAreaScoreErrWideTq"
		'
		'lblAreaScoreErrWideTx
		'
		resources.ApplyResources(Me.lblAreaScoreErrWideTx, "lblAreaScoreErrWideTx")
		Me.lblAreaScoreErrWideTx.Name = "lblAreaScoreErrWideTx"
		'
		'frmRefine
		'
		Me.frmRefine.Controls.Add(Me.txtRefineErrWide)
		Me.frmRefine.Controls.Add(Me.lblRefineErrWide)
		resources.ApplyResources(Me.frmRefine, "frmRefine")
		Me.frmRefine.Name = "frmRefine"
		Me.frmRefine.TabStop = False
		'
		'txtRefineErrWide
		'
		resources.ApplyResources(Me.txtRefineErrWide, "txtRefineErrWide")
		Me.txtRefineErrWide.Name = "txtRefineErrWide"
		'
		'lblRefineErrWide
		'
		resources.ApplyResources(Me.lblRefineErrWide, "lblRefineErrWide")
		Me.lblRefineErrWide.Name = "lblRefineErrWide"
		'
		'GroupBox11
		'
		Me.GroupBox11.Controls.Add(Me.chkHighCompScoreThresh)
		Me.GroupBox11.Controls.Add(Me.Label1)
		Me.GroupBox11.Controls.Add(Me.txtErrWide)
		Me.GroupBox11.Controls.Add(Me.Label2)
		Me.GroupBox11.Controls.Add(Me.txtLowCompScoreThresh)
		resources.ApplyResources(Me.GroupBox11, "GroupBox11")
		Me.GroupBox11.Name = "GroupBox11"
		Me.GroupBox11.TabStop = False
		'
		'chkHighCompScoreThresh
		'
		resources.ApplyResources(Me.chkHighCompScoreThresh, "chkHighCompScoreThresh")
		Me.chkHighCompScoreThresh.Name = "chkHighCompScoreThresh"
		Me.chkHighCompScoreThresh.UseVisualStyleBackColor = True
		'
		'Label1
		'
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.Name = "Label1"
		'
		'txtErrWide
		'
		Me.txtErrWide.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.txtErrWide, "txtErrWide")
		Me.txtErrWide.Name = "txtErrWide"
		'
		'Label2
		'
		resources.ApplyResources(Me.Label2, "Label2")
		Me.Label2.Name = "Label2"
		'
		'txtLowCompScoreThresh
		'
		resources.ApplyResources(Me.txtLowCompScoreThresh, "txtLowCompScoreThresh")
		Me.txtLowCompScoreThresh.Name = "txtLowCompScoreThresh"
		'
		'CmdImageEdgeDisp
		'
		resources.ApplyResources(Me.CmdImageEdgeDisp, "CmdImageEdgeDisp")
		Me.CmdImageEdgeDisp.Name = "CmdImageEdgeDisp"
		Me.CmdImageEdgeDisp.UseVisualStyleBackColor = True
		'
		'cmdImageCls
		'
		resources.ApplyResources(Me.cmdImageCls, "cmdImageCls")
		Me.cmdImageCls.Name = "cmdImageCls"
		Me.cmdImageCls.UseVisualStyleBackColor = True
		'
		'GroupBox5
		'
		Me.GroupBox5.Controls.Add(Me.cmdSavePattern)
		Me.GroupBox5.Controls.Add(Me.cmdLoadPattern)
		Me.GroupBox5.Controls.Add(Me.cmdDispCenterMark)
		Me.GroupBox5.Controls.Add(Me.cmdSetPatternMask)
		Me.GroupBox5.Controls.Add(Me.cmdDispPattern)
		Me.GroupBox5.Controls.Add(Me.cmdSetPattern)
		resources.ApplyResources(Me.GroupBox5, "GroupBox5")
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.TabStop = False
		'
		'cmdSavePattern
		'
		resources.ApplyResources(Me.cmdSavePattern, "cmdSavePattern")
		Me.cmdSavePattern.Name = "cmdSavePattern"
		Me.cmdSavePattern.UseVisualStyleBackColor = True
		'
		'cmdLoadPattern
		'
		resources.ApplyResources(Me.cmdLoadPattern, "cmdLoadPattern")
		Me.cmdLoadPattern.Name = "cmdLoadPattern"
		Me.cmdLoadPattern.UseVisualStyleBackColor = True
		'
		'cmdDispCenterMark
		'
		resources.ApplyResources(Me.cmdDispCenterMark, "cmdDispCenterMark")
		Me.cmdDispCenterMark.Name = "cmdDispCenterMark"
		Me.cmdDispCenterMark.UseVisualStyleBackColor = True
		'
		'cmdSetPatternMask
		'
		resources.ApplyResources(Me.cmdSetPatternMask, "cmdSetPatternMask")
		Me.cmdSetPatternMask.Name = "cmdSetPatternMask"
		Me.cmdSetPatternMask.UseVisualStyleBackColor = True
		'
		'cmdDispPattern
		'
		resources.ApplyResources(Me.cmdDispPattern, "cmdDispPattern")
		Me.cmdDispPattern.Name = "cmdDispPattern"
		Me.cmdDispPattern.UseVisualStyleBackColor = True
		'
		'cmdSetPattern
		'
		resources.ApplyResources(Me.cmdSetPattern, "cmdSetPattern")
		Me.cmdSetPattern.Name = "cmdSetPattern"
		Me.cmdSetPattern.UseVisualStyleBackColor = True
		'
		'cmdExecute
		'
		resources.ApplyResources(Me.cmdExecute, "cmdExecute")
		Me.cmdExecute.Name = "cmdExecute"
		Me.cmdExecute.UseVisualStyleBackColor = True
		'
		'FrmRightDown
		'
		Me.FrmRightDown.Controls.Add(Me.chkAscope)
		Me.FrmRightDown.Controls.Add(Me.cmdResultTextClear)
		Me.FrmRightDown.Controls.Add(Me.cmdSaveImage)
		resources.ApplyResources(Me.FrmRightDown, "FrmRightDown")
		Me.FrmRightDown.Name = "FrmRightDown"
		Me.FrmRightDown.TabStop = False
		'
		'chkAscope
		'
		resources.ApplyResources(Me.chkAscope, "chkAscope")
		Me.chkAscope.Name = "chkAscope"
		Me.chkAscope.UseMnemonic = False
		Me.chkAscope.UseVisualStyleBackColor = True
		'
		'cmdResultTextClear
		'
		resources.ApplyResources(Me.cmdResultTextClear, "cmdResultTextClear")
		Me.cmdResultTextClear.Name = "cmdResultTextClear"
		Me.cmdResultTextClear.UseVisualStyleBackColor = True
		'
		'cmdSaveImage
		'
		resources.ApplyResources(Me.cmdSaveImage, "cmdSaveImage")
		Me.cmdSaveImage.Name = "cmdSaveImage"
		Me.cmdSaveImage.UseVisualStyleBackColor = True
		'
		'HScroll1
		'
		resources.ApplyResources(Me.HScroll1, "HScroll1")
		Me.HScroll1.LargeChange = 1
		Me.HScroll1.Maximum = 7
		Me.HScroll1.Minimum = 1
		Me.HScroll1.Name = "HScroll1"
		Me.HScroll1.Value = 1
		'
		'lblImageScale
		'
		resources.ApplyResources(Me.lblImageScale, "lblImageScale")
		Me.lblImageScale.Name = "lblImageScale"
		'
		'txtResult
		'
		resources.ApplyResources(Me.txtResult, "txtResult")
		Me.txtResult.Name = "txtResult"
		'
		'AxFvxPerformanceCounter1
		'
		resources.ApplyResources(Me.AxFvxPerformanceCounter1, "AxFvxPerformanceCounter1")
		Me.AxFvxPerformanceCounter1.Name = "AxFvxPerformanceCounter1"
		Me.AxFvxPerformanceCounter1.OcxState = CType(resources.GetObject("AxFvxPerformanceCounter1.OcxState"), System.Windows.Forms.AxHost.State)
		'
		'AxFvxROI1
		'
		resources.ApplyResources(Me.AxFvxROI1, "AxFvxROI1")
		Me.AxFvxROI1.Name = "AxFvxROI1"
		Me.AxFvxROI1.OcxState = CType(resources.GetObject("AxFvxROI1.OcxState"), System.Windows.Forms.AxHost.State)
		'
		'AxFvxROI2
		'
		resources.ApplyResources(Me.AxFvxROI2, "AxFvxROI2")
		Me.AxFvxROI2.Name = "AxFvxROI2"
		Me.AxFvxROI2.OcxState = CType(resources.GetObject("AxFvxROI2.OcxState"), System.Windows.Forms.AxHost.State)
		'
		'AxFvxPattern1
		'
		resources.ApplyResources(Me.AxFvxPattern1, "AxFvxPattern1")
		Me.AxFvxPattern1.Name = "AxFvxPattern1"
		Me.AxFvxPattern1.OcxState = CType(resources.GetObject("AxFvxPattern1.OcxState"), System.Windows.Forms.AxHost.State)
		'
		'AxFvxVideo1
		'
		resources.ApplyResources(Me.AxFvxVideo1, "AxFvxVideo1")
		Me.AxFvxVideo1.Name = "AxFvxVideo1"
		Me.AxFvxVideo1.OcxState = CType(resources.GetObject("AxFvxVideo1.OcxState"), System.Windows.Forms.AxHost.State)
		'
		'AxFvxImage1
		'
		resources.ApplyResources(Me.AxFvxImage1, "AxFvxImage1")
		Me.AxFvxImage1.Name = "AxFvxImage1"
		Me.AxFvxImage1.OcxState = CType(resources.GetObject("AxFvxImage1.OcxState"), System.Windows.Forms.AxHost.State)
		'
		'AxFvxFileAccess1
		'
		resources.ApplyResources(Me.AxFvxFileAccess1, "AxFvxFileAccess1")
		Me.AxFvxFileAccess1.Name = "AxFvxFileAccess1"
		Me.AxFvxFileAccess1.OcxState = CType(resources.GetObject("AxFvxFileAccess1.OcxState"), System.Windows.Forms.AxHost.State)
		'
		'AxFvxDisplayEx1
		'
		resources.ApplyResources(Me.AxFvxDisplayEx1, "AxFvxDisplayEx1")
		Me.AxFvxDisplayEx1.Name = "AxFvxDisplayEx1"
		Me.AxFvxDisplayEx1.OcxState = CType(resources.GetObject("AxFvxDisplayEx1.OcxState"), System.Windows.Forms.AxHost.State)
		'
		'AxFvxFPM1
		'
		resources.ApplyResources(Me.AxFvxFPM1, "AxFvxFPM1")
		Me.AxFvxFPM1.Name = "AxFvxFPM1"
		Me.AxFvxFPM1.OcxState = CType(resources.GetObject("AxFvxFPM1.OcxState"), System.Windows.Forms.AxHost.State)
		'
		'frmMain
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.txtResult)
		Me.Controls.Add(Me.AxFvxPerformanceCounter1)
		Me.Controls.Add(Me.lblImageScale)
		Me.Controls.Add(Me.HScroll1)
		Me.Controls.Add(Me.AxFvxPattern1)
		Me.Controls.Add(Me.AxFvxROI2)
		Me.Controls.Add(Me.AxFvxROI1)
		Me.Controls.Add(Me.FrmRightDown)
		Me.Controls.Add(Me.cmdExecute)
		Me.Controls.Add(Me.GroupBox5)
		Me.Controls.Add(Me.cmdImageCls)
		Me.Controls.Add(Me.CmdImageEdgeDisp)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.cmdLoadImage)
		Me.Controls.Add(Me.cmdGrab)
		Me.Controls.Add(Me.AxFvxVideo1)
		Me.Controls.Add(Me.AxFvxImage1)
		Me.Controls.Add(Me.AxFvxFileAccess1)
		Me.Controls.Add(Me.AxFvxDisplayEx1)
		Me.Controls.Add(Me.AxFvxFPM1)
		Me.Name = "frmMain"
		Me.TabControl1.ResumeLayout(False)
		Me.tabPage1.ResumeLayout(False)
		Me.tabPage1.PerformLayout()
		Me.FrmSobel.ResumeLayout(False)
		Me.FrmSobel.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.FrmSigmoido.ResumeLayout(False)
		Me.FrmSigmoido.PerformLayout()
		Me.tabPage2.ResumeLayout(False)
		Me.GroupBox8.ResumeLayout(False)
		Me.frmSobelDetail.ResumeLayout(False)
		Me.frmSobelDetail.PerformLayout()
		Me.frmSigmoidoDetail.ResumeLayout(False)
		Me.frmSigmoidoDetail.PerformLayout()
		Me.tabpage3.ResumeLayout(False)
		Me.FrmAreaScore.ResumeLayout(False)
		Me.FrmAreaScore.PerformLayout()
		Me.frmAreaScorePosi.ResumeLayout(False)
		Me.frmAreaScorePosi.PerformLayout()
		Me.frmRefine.ResumeLayout(False)
		Me.frmRefine.PerformLayout()
		Me.GroupBox11.ResumeLayout(False)
		Me.GroupBox11.PerformLayout()
		Me.GroupBox5.ResumeLayout(False)
		Me.FrmRightDown.ResumeLayout(False)
		CType(Me.AxFvxPerformanceCounter1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AxFvxROI1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AxFvxROI2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AxFvxPattern1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AxFvxVideo1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AxFvxImage1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AxFvxFileAccess1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AxFvxDisplayEx1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AxFvxFPM1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend WithEvents AxFvxFPM1 As AxFVXCOMFPMLib.AxFvxFPM
	Friend WithEvents AxFvxDisplayEx1 As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
	Friend WithEvents AxFvxFileAccess1 As AxFVXCOMFILEACCESSLib.AxFvxFileAccess
	Friend WithEvents AxFvxImage1 As AxFVXCOMIMAGELib.AxFvxImage
	Friend WithEvents AxFvxVideo1 As AxFVXCOMVIDEOLib.AxFvxVideo
	Friend WithEvents cmdGrab As System.Windows.Forms.Button
	Friend WithEvents cmdLoadImage As System.Windows.Forms.Button
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents tabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents tabpage3 As System.Windows.Forms.TabPage
	Friend WithEvents tabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents FrmSigmoido As System.Windows.Forms.GroupBox
	Friend WithEvents lblAreaScoreErrWideTq As System.Windows.Forms.Label
	Friend WithEvents lblAreaScoreErrWideTx As System.Windows.Forms.Label
	Friend WithEvents txtErrWide As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtLowCompScoreThresh As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents cmbFilterSelect As System.Windows.Forms.ComboBox
	Friend WithEvents txtVarThresh As System.Windows.Forms.TextBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents txtRegionWidth As System.Windows.Forms.TextBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents txtHighCompScoreThresh As System.Windows.Forms.TextBox
	Friend WithEvents txtCompRate As System.Windows.Forms.TextBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents txtSigmoidEdgeThresh As System.Windows.Forms.TextBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents txtSearchNum As System.Windows.Forms.TextBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents cmdExeRegion As System.Windows.Forms.Button
	Friend WithEvents chkRefineFlag As System.Windows.Forms.CheckBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents CmdImageEdgeDisp As System.Windows.Forms.Button
	Friend WithEvents txtScaleMin As System.Windows.Forms.TextBox
	Friend WithEvents txtAngleMax As System.Windows.Forms.TextBox
	Friend WithEvents txtAngleMin As System.Windows.Forms.TextBox
	Friend WithEvents txtAreaScoreThresh As System.Windows.Forms.TextBox
	Friend WithEvents txtRefineScoreThresh As System.Windows.Forms.TextBox
	Friend WithEvents lblAreaScoreThresh As System.Windows.Forms.Label
	Friend WithEvents chkAreaScoreFlag As System.Windows.Forms.CheckBox
	Friend WithEvents cmdImageCls As System.Windows.Forms.Button
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents cmdSavePattern As System.Windows.Forms.Button
	Friend WithEvents cmdLoadPattern As System.Windows.Forms.Button
	Friend WithEvents cmdDispCenterMark As System.Windows.Forms.Button
	Friend WithEvents cmdSetPatternMask As System.Windows.Forms.Button
	Friend WithEvents cmdDispPattern As System.Windows.Forms.Button
	Friend WithEvents cmdSetPattern As System.Windows.Forms.Button
	Friend WithEvents cmdExecute As System.Windows.Forms.Button
	Friend WithEvents txtScaleMax As System.Windows.Forms.TextBox
	Friend WithEvents FrmRightDown As System.Windows.Forms.GroupBox
	Friend WithEvents cmdResultTextClear As System.Windows.Forms.Button
	Friend WithEvents cmdSaveImage As System.Windows.Forms.Button
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents frmRefine As System.Windows.Forms.GroupBox
	Friend WithEvents lblRefineErrWide As System.Windows.Forms.Label
	Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
	Friend WithEvents chkHighCompScoreThresh As System.Windows.Forms.CheckBox
	Friend WithEvents FrmAreaScore As System.Windows.Forms.GroupBox
	Friend WithEvents frmAreaScorePosi As System.Windows.Forms.GroupBox
	Friend WithEvents txtRefineErrWide As System.Windows.Forms.TextBox
	Friend WithEvents txtAreaScoreErrWideTy As System.Windows.Forms.TextBox
	Friend WithEvents txtAreaScoreErrWideTx As System.Windows.Forms.TextBox
	Friend WithEvents txtAreaScoreErrWideTs As System.Windows.Forms.TextBox
	Friend WithEvents txtAreaScoreErrWideTq As System.Windows.Forms.TextBox
	Friend WithEvents lblAreaScoreNoiseWeight As System.Windows.Forms.Label
	Friend WithEvents lblAreaScoreErrWide As System.Windows.Forms.Label
	Friend WithEvents txtAreaScoreNoiseWeight As System.Windows.Forms.TextBox
	Friend WithEvents txtAreaScoreErrWide As System.Windows.Forms.TextBox
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents AxFvxROI1 As AxFVXCOMROILib.AxFvxROI
	Friend WithEvents AxFvxROI2 As AxFVXCOMROILib.AxFvxROI
	Friend WithEvents AxFvxPattern1 As AxCalnoNia.AxFvxPattern
	Friend WithEvents HScroll1 As System.Windows.Forms.HScrollBar
	Friend WithEvents lblImageScale As System.Windows.Forms.Label
	Friend WithEvents AxFvxPerformanceCounter1 As AxFVXCOMPERFORMANCECOUNTERLib.AxFvxPerformanceCounter
	Friend WithEvents txtResult As System.Windows.Forms.TextBox
	Friend WithEvents chkAscope As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
	Friend WithEvents frmSigmoidoDetail As System.Windows.Forms.GroupBox
	Friend WithEvents txtCorrEdge_NmsLength As System.Windows.Forms.TextBox
	Friend WithEvents txtRegionHeight As System.Windows.Forms.TextBox
	Friend WithEvents txtSigmoidK As System.Windows.Forms.TextBox
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents frmSobelDetail As System.Windows.Forms.GroupBox
	Friend WithEvents txtSobelNmsLength As System.Windows.Forms.TextBox
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents lblAreaScoreErrWideTs As System.Windows.Forms.Label
	Friend WithEvents lblAreaScoreErrWideTy As System.Windows.Forms.Label
	Friend WithEvents FrmSobel As System.Windows.Forms.GroupBox
	Friend WithEvents txtSobelEdgeThresh As System.Windows.Forms.TextBox
	Friend WithEvents Label19 As System.Windows.Forms.Label
End Class
End Namespace
