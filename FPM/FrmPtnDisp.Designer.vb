Namespace FPM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPtnDisp
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPtnDisp))
        Me.AxFvxDisplayEx1 = New AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblImageScale = New System.Windows.Forms.Label
        Me.HScrlImageScale = New System.Windows.Forms.HScrollBar
        Me.chkEdgeDisp = New System.Windows.Forms.CheckBox
        Me.lblSelectFilter = New System.Windows.Forms.Label
        Me.lblCenterMark = New System.Windows.Forms.Label
        CType(Me.AxFvxDisplayEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AxFvxDisplayEx1
        '
        Me.AxFvxDisplayEx1.Enabled = True
        Me.AxFvxDisplayEx1.Location = New System.Drawing.Point(71, 60)
        Me.AxFvxDisplayEx1.Name = "AxFvxDisplayEx1"
        Me.AxFvxDisplayEx1.OcxState = CType(resources.GetObject("AxFvxDisplayEx1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxDisplayEx1.Size = New System.Drawing.Size(177, 169)
        Me.AxFvxDisplayEx1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblImageScale)
        Me.GroupBox1.Controls.Add(Me.HScrlImageScale)
        Me.GroupBox1.Location = New System.Drawing.Point(107, -1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(132, 28)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'lblImageScale
        '
        Me.lblImageScale.AutoSize = True
        Me.lblImageScale.Location = New System.Drawing.Point(6, 11)
        Me.lblImageScale.Name = "lblImageScale"
        Me.lblImageScale.Size = New System.Drawing.Size(31, 12)
        Me.lblImageScale.TabIndex = 1
        Me.lblImageScale.Text = "×1.0"
        '
        'HScrlImageScale
        '
        Me.HScrlImageScale.LargeChange = 1
        Me.HScrlImageScale.Location = New System.Drawing.Point(40, 11)
        Me.HScrlImageScale.Maximum = 7
        Me.HScrlImageScale.Minimum = 1
        Me.HScrlImageScale.Name = "HScrlImageScale"
        Me.HScrlImageScale.Size = New System.Drawing.Size(87, 10)
        Me.HScrlImageScale.TabIndex = 0
        Me.HScrlImageScale.Value = 1
        '
        'chkEdgeDisp
        '
        Me.chkEdgeDisp.AutoSize = True
        Me.chkEdgeDisp.Checked = True
        Me.chkEdgeDisp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEdgeDisp.Location = New System.Drawing.Point(8, 11)
        Me.chkEdgeDisp.Name = "chkEdgeDisp"
        Me.chkEdgeDisp.Size = New System.Drawing.Size(74, 16)
        Me.chkEdgeDisp.TabIndex = 3
        Me.chkEdgeDisp.Text = "エッジ表示"
        Me.chkEdgeDisp.UseVisualStyleBackColor = True
        '
        'lblSelectFilter
        '
        Me.lblSelectFilter.AutoSize = True
        Me.lblSelectFilter.Location = New System.Drawing.Point(6, 30)
        Me.lblSelectFilter.Name = "lblSelectFilter"
        Me.lblSelectFilter.Size = New System.Drawing.Size(84, 12)
        Me.lblSelectFilter.TabIndex = 4
        Me.lblSelectFilter.Text = "Filter:相関エッジ"
        '
        'lblCenterMark
        '
        Me.lblCenterMark.AutoSize = True
        Me.lblCenterMark.Location = New System.Drawing.Point(6, 45)
        Me.lblCenterMark.Name = "lblCenterMark"
        Me.lblCenterMark.Size = New System.Drawing.Size(127, 12)
        Me.lblCenterMark.TabIndex = 5
        Me.lblCenterMark.Text = "通知位置( ***.*, ***.* )"
        '
        'FrmPtnDisp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(309, 259)
        Me.Controls.Add(Me.lblCenterMark)
        Me.Controls.Add(Me.lblSelectFilter)
        Me.Controls.Add(Me.chkEdgeDisp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AxFvxDisplayEx1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPtnDisp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "パタンエッジ表示"
        CType(Me.AxFvxDisplayEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AxFvxDisplayEx1 As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEdgeDisp As System.Windows.Forms.CheckBox
    Friend WithEvents lblSelectFilter As System.Windows.Forms.Label
    Friend WithEvents lblCenterMark As System.Windows.Forms.Label
    Friend WithEvents lblImageScale As System.Windows.Forms.Label
    Friend WithEvents HScrlImageScale As System.Windows.Forms.HScrollBar
End Class
End Namespace
