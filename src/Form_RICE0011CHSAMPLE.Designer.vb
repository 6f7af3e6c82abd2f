<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_RICE0011CHSAMPLE
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim CFviDisplay1 As FVIL.GDI.CFviDisplay = New FVIL.GDI.CFviDisplay
        Dim CFviGdiBrush1 As FVIL.GDI.CFviGdiBrush = New FVIL.GDI.CFviGdiBrush
        Dim CFviDrawAscope1 As FVIL.GDI.CFviDrawAscope = New FVIL.GDI.CFviDrawAscope
        Dim CFviDrawGrid1 As FVIL.GDI.CFviDrawGrid = New FVIL.GDI.CFviDrawGrid
        Dim CFviDrawPatternModify1 As FVIL.GDI.CFviDrawPatternModify = New FVIL.GDI.CFviDrawPatternModify
        Dim CFviDrawPatternRegist1 As FVIL.GDI.CFviDrawPatternRegist = New FVIL.GDI.CFviDrawPatternRegist
        Dim CFviGdiFigure1 As FVIL.GDI.CFviGdiPoint = New FVIL.GDI.CFviGdiPoint
        Dim CFviGdiBrush2 As FVIL.GDI.CFviGdiBrush = New FVIL.GDI.CFviGdiBrush
        Dim CFviGdiPen1 As FVIL.GDI.CFviGdiPen = New FVIL.GDI.CFviGdiPen
        Dim CFviGdiFigure2 As FVIL.GDI.CFviGdiRectangle = New FVIL.GDI.CFviGdiRectangle
        Dim CFviGdiBrush3 As FVIL.GDI.CFviGdiBrush = New FVIL.GDI.CFviGdiBrush
        Dim CFviGdiPen2 As FVIL.GDI.CFviGdiPen = New FVIL.GDI.CFviGdiPen
        Dim CFviDrawProcarea1 As FVIL.GDI.CFviDrawProcarea = New FVIL.GDI.CFviDrawProcarea
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CFviImageView1 = New FVIL.Forms.CFviImageView
        Me.ButtonGrabContinue = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ButtonMinus = New System.Windows.Forms.Button
        Me.ButtonPlus = New System.Windows.Forms.Button
        Me.ButtonFit = New System.Windows.Forms.Button
        Me.ButtonMag1 = New System.Windows.Forms.Button
        Me.ButtonGrabOne = New System.Windows.Forms.Button
        Me.CheckBoxAscope = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonReLoadIni = New System.Windows.Forms.Button
        Me.TextBoxTime = New System.Windows.Forms.TextBox
        Me.ButtonSaveImage = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.NumericUpDownOffset = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboBoxChannel = New System.Windows.Forms.ComboBox
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDownOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'CFviImageView1
        '
        Me.CFviImageView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        CFviDisplay1.AllocateOption = 0
        CFviDisplay1.BackBufferMode = CType(0, FVIL.GDI.BackBufferMode)
        CFviDisplay1.BackBufferSize = New System.Drawing.Size(0, 0)
        CFviGdiBrush1.AllocateOption = 0
        CFviGdiBrush1.Color = System.Drawing.Color.FromArgb(0, 0, 0)
        CFviGdiBrush1.DenyDisposeBody = True
        CFviGdiBrush1.ErrorCode = 0
        CFviGdiBrush1.Hatch = CType(0, FVIL.GDI.HatchStyle)
        CFviGdiBrush1.Style = CType(1, FVIL.GDI.BrushStyle)
        CFviDisplay1.Background = CFviGdiBrush1
        CFviDisplay1.BkColor = System.Drawing.Color.FromArgb(255, 255, 255)
        CFviDisplay1.BkMode = CType(2, FVIL.GDI.BkMode)
        CFviDisplay1.DenyDisposeBody = False
        CFviDisplay1.DisplayChannel = 0
        CFviDisplay1.DisplayRect = New System.Drawing.Rectangle(0, 0, 595, 540)
        CFviDisplay1.ErrorCode = 0
        CFviDisplay1.EssentialMaskColor = System.Drawing.Color.FromArgb(0, 255, 0)
        CFviDisplay1.EssentialMaskEnable = False
        CFviDisplay1.HalftoneMode = False
        CFviDisplay1.ImageSize = New System.Drawing.Size(640, 480)
        CFviDisplay1.Magnification = 1.0R
        CFviDisplay1.MaskAlpha = CType(127, Byte)
        CFviDisplay1.MaskColor = System.Drawing.Color.FromArgb(255, 0, 0)
        CFviDisplay1.MaskEnable = False
        CFviDrawAscope1.Active = False
        CFviDrawAscope1.AllocateOption = 0
        CFviDrawAscope1.DenyDisposeBody = False
        CFviDrawAscope1.Enable = False
        CFviDrawAscope1.ErrorCode = 0
        CFviDrawAscope1.Scaling = False
        CFviDrawAscope1.ScalingMode = CType(1, FVIL.GDI.ScalingMode)
        CFviDisplay1.OverlayAscope = CFviDrawAscope1
        CFviDrawGrid1.Active = False
        CFviDrawGrid1.AllocateOption = 0
        CFviDrawGrid1.DenyDisposeBody = False
        CFviDrawGrid1.Enable = False
        CFviDrawGrid1.ErrorCode = 0
        CFviDrawGrid1.Scaling = False
        CFviDrawGrid1.ScalingMode = CType(0, FVIL.GDI.ScalingMode)
        CFviDisplay1.OverlayGrid = CFviDrawGrid1
        CFviDrawPatternModify1.Active = False
        CFviDrawPatternModify1.AllocateOption = 0
        CFviDrawPatternModify1.ColorEssential = System.Drawing.Color.FromArgb(0, 255, 0)
        CFviDrawPatternModify1.ColorMask = System.Drawing.Color.FromArgb(255, 0, 0)
        CFviDrawPatternModify1.DenyDisposeBody = False
        CFviDrawPatternModify1.Enable = False
        CFviDrawPatternModify1.ErrorCode = 0
        CFviDrawPatternModify1.MaskBit = CType(1, FVIL.Data.Pattern.MaskBit)
        CFviDrawPatternModify1.MaskCursorMode = CType(0, FVIL.GDI.MaskCursorMode)
        CFviDrawPatternModify1.MaskCursorSize = New System.Drawing.Size(1, 1)
        CFviDrawPatternModify1.Scaling = True
        CFviDrawPatternModify1.ScalingMode = CType(0, FVIL.GDI.ScalingMode)
        CFviDisplay1.OverlayPatternModify = CFviDrawPatternModify1
        CFviDrawPatternRegist1.Active = False
        CFviDrawPatternRegist1.AllocateOption = 0
        CFviGdiFigure1.AllocateOption = 0
        CFviGdiFigure1.BkColor = System.Drawing.Color.FromArgb(0, 0, 0)
        CFviGdiFigure1.BkMode = CType(1, FVIL.GDI.BkMode)
        CFviGdiBrush2.AllocateOption = 0
        CFviGdiBrush2.Color = System.Drawing.Color.FromArgb(0, 0, 0)
        CFviGdiBrush2.DenyDisposeBody = True
        CFviGdiBrush2.ErrorCode = 0
        CFviGdiBrush2.Hatch = CType(0, FVIL.GDI.HatchStyle)
        CFviGdiBrush2.Style = CType(1, FVIL.GDI.BrushStyle)
        CFviGdiFigure1.Brush = CFviGdiBrush2
        CFviGdiFigure1.DenyDisposeBody = False
        CFviGdiFigure1.Enable = True
        CFviGdiFigure1.ErrorCode = 0
        CFviGdiPen1.AllocateOption = 0
        CFviGdiPen1.Color = System.Drawing.Color.FromArgb(255, 0, 0)
        CFviGdiPen1.DenyDisposeBody = True
        CFviGdiPen1.ErrorCode = 0
        CFviGdiPen1.Style = CType(0, FVIL.GDI.PenStyle)
        CFviGdiPen1.Width = 1UI
        CFviGdiFigure1.Pen = CFviGdiPen1
        CFviGdiFigure1.Select = False
        CFviGdiFigure1.Size = New System.Drawing.Size(10, 10)
        CFviGdiFigure1.Style = CType(2, FVIL.GDI.FigureStyle)
        CFviGdiFigure1.X = 10.0R
        CFviGdiFigure1.Y = 10.0R
        CFviDrawPatternRegist1.CenterMark = CFviGdiFigure1
        CFviDrawPatternRegist1.DenyDisposeBody = False
        CFviDrawPatternRegist1.Enable = False
        CFviDrawPatternRegist1.ErrorCode = 0
        CFviGdiFigure2.AllocateOption = 0
        CFviGdiFigure2.BkColor = System.Drawing.Color.FromArgb(0, 0, 0)
        CFviGdiFigure2.BkMode = CType(1, FVIL.GDI.BkMode)
        CFviGdiFigure2.Bottom = 100.0R
        CFviGdiBrush3.AllocateOption = 0
        CFviGdiBrush3.Color = System.Drawing.Color.FromArgb(0, 0, 0)
        CFviGdiBrush3.DenyDisposeBody = True
        CFviGdiBrush3.ErrorCode = 0
        CFviGdiBrush3.Hatch = CType(0, FVIL.GDI.HatchStyle)
        CFviGdiBrush3.Style = CType(1, FVIL.GDI.BrushStyle)
        CFviGdiFigure2.Brush = CFviGdiBrush3
        CFviGdiFigure2.DenyDisposeBody = False
        CFviGdiFigure2.Enable = True
        CFviGdiFigure2.ErrorCode = 0
        CFviGdiFigure2.FillAlpha = CType(63, Byte)
        CFviGdiFigure2.FillColor = System.Drawing.Color.FromArgb(0, 255, 0)
        CFviGdiFigure2.FillEnable = True
        CFviGdiFigure2.Left = 10.0R
        CFviGdiPen2.AllocateOption = 0
        CFviGdiPen2.Color = System.Drawing.Color.FromArgb(0, 255, 0)
        CFviGdiPen2.DenyDisposeBody = True
        CFviGdiPen2.ErrorCode = 0
        CFviGdiPen2.Style = CType(0, FVIL.GDI.PenStyle)
        CFviGdiPen2.Width = 1UI
        CFviGdiFigure2.Pen = CFviGdiPen2
        CFviGdiFigure2.Right = 100.0R
        CFviGdiFigure2.RoundSize = New System.Drawing.Size(0, 0)
        CFviGdiFigure2.Select = False
        CFviGdiFigure2.Top = 10.0R
        CFviDrawPatternRegist1.RegistRect = CFviGdiFigure2
        CFviDrawPatternRegist1.Scaling = True
        CFviDrawPatternRegist1.ScalingMode = CType(1, FVIL.GDI.ScalingMode)
        CFviDisplay1.OverlayPatternRegist = CFviDrawPatternRegist1
        CFviDrawProcarea1.Active = False
        CFviDrawProcarea1.AllocateOption = 0
        CFviDrawProcarea1.DenyDisposeBody = False
        CFviDrawProcarea1.Enable = False
        CFviDrawProcarea1.ErrorCode = 0
        CFviDrawProcarea1.Scaling = False
        CFviDrawProcarea1.ScalingMode = CType(0, FVIL.GDI.ScalingMode)
        CFviDisplay1.OverlayProcarea = CFviDrawProcarea1
        CFviDisplay1.PixelMode = CType(0, FVIL.PixelMode)
        Me.CFviImageView1.Display = CFviDisplay1
        Me.CFviImageView1.EnableMouseGrip = False
        Me.CFviImageView1.EnableScrollBar = True
        Me.CFviImageView1.FocusMode = FVIL.Forms.FocusMode.None
        Me.CFviImageView1.Image = Nothing
        Me.CFviImageView1.Location = New System.Drawing.Point(3, 0)
        Me.CFviImageView1.Name = "CFviImageView1"
        Me.CFviImageView1.Size = New System.Drawing.Size(595, 540)
        Me.CFviImageView1.TabIndex = 0
        '
        'ButtonGrabContinue
        '
        Me.ButtonGrabContinue.Location = New System.Drawing.Point(191, 9)
        Me.ButtonGrabContinue.Name = "ButtonGrabContinue"
        Me.ButtonGrabContinue.Size = New System.Drawing.Size(88, 31)
        Me.ButtonGrabContinue.TabIndex = 1
        Me.ButtonGrabContinue.Text = "Grab Continue"
        Me.ButtonGrabContinue.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ButtonMinus)
        Me.GroupBox3.Controls.Add(Me.ButtonPlus)
        Me.GroupBox3.Controls.Add(Me.ButtonFit)
        Me.GroupBox3.Controls.Add(Me.ButtonMag1)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 387)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(263, 64)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Display Size"
        '
        'ButtonMinus
        '
        Me.ButtonMinus.Location = New System.Drawing.Point(185, 25)
        Me.ButtonMinus.Name = "ButtonMinus"
        Me.ButtonMinus.Size = New System.Drawing.Size(47, 31)
        Me.ButtonMinus.TabIndex = 3
        Me.ButtonMinus.Text = "－"
        Me.ButtonMinus.UseVisualStyleBackColor = True
        '
        'ButtonPlus
        '
        Me.ButtonPlus.Location = New System.Drawing.Point(128, 25)
        Me.ButtonPlus.Name = "ButtonPlus"
        Me.ButtonPlus.Size = New System.Drawing.Size(47, 31)
        Me.ButtonPlus.TabIndex = 2
        Me.ButtonPlus.Text = "＋"
        Me.ButtonPlus.UseVisualStyleBackColor = True
        '
        'ButtonFit
        '
        Me.ButtonFit.Location = New System.Drawing.Point(73, 25)
        Me.ButtonFit.Name = "ButtonFit"
        Me.ButtonFit.Size = New System.Drawing.Size(47, 31)
        Me.ButtonFit.TabIndex = 1
        Me.ButtonFit.Text = "Fit"
        Me.ButtonFit.UseVisualStyleBackColor = True
        '
        'ButtonMag1
        '
        Me.ButtonMag1.Location = New System.Drawing.Point(18, 25)
        Me.ButtonMag1.Name = "ButtonMag1"
        Me.ButtonMag1.Size = New System.Drawing.Size(47, 31)
        Me.ButtonMag1.TabIndex = 0
        Me.ButtonMag1.Text = "x１"
        Me.ButtonMag1.UseVisualStyleBackColor = True
        '
        'ButtonGrabOne
        '
        Me.ButtonGrabOne.Location = New System.Drawing.Point(103, 9)
        Me.ButtonGrabOne.Name = "ButtonGrabOne"
        Me.ButtonGrabOne.Size = New System.Drawing.Size(85, 31)
        Me.ButtonGrabOne.TabIndex = 0
        Me.ButtonGrabOne.Text = "Grab One"
        Me.ButtonGrabOne.UseVisualStyleBackColor = True
        '
        'CheckBoxAscope
        '
        Me.CheckBoxAscope.AutoSize = True
        Me.CheckBoxAscope.Location = New System.Drawing.Point(197, 462)
        Me.CheckBoxAscope.Name = "CheckBoxAscope"
        Me.CheckBoxAscope.Size = New System.Drawing.Size(62, 16)
        Me.CheckBoxAscope.TabIndex = 6
        Me.CheckBoxAscope.Text = "Ascope"
        Me.CheckBoxAscope.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(81, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 12)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "ms"
        '
        'ButtonReLoadIni
        '
        Me.ButtonReLoadIni.Location = New System.Drawing.Point(29, 491)
        Me.ButtonReLoadIni.Name = "ButtonReLoadIni"
        Me.ButtonReLoadIni.Size = New System.Drawing.Size(100, 33)
        Me.ButtonReLoadIni.TabIndex = 4
        Me.ButtonReLoadIni.Text = "ReLoad Ini File"
        Me.ButtonReLoadIni.UseVisualStyleBackColor = True
        '
        'TextBoxTime
        '
        Me.TextBoxTime.Location = New System.Drawing.Point(16, 15)
        Me.TextBoxTime.Name = "TextBoxTime"
        Me.TextBoxTime.ReadOnly = True
        Me.TextBoxTime.Size = New System.Drawing.Size(65, 19)
        Me.TextBoxTime.TabIndex = 7
        Me.TextBoxTime.TabStop = False
        Me.TextBoxTime.Text = "0"
        Me.TextBoxTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonSaveImage
        '
        Me.ButtonSaveImage.Location = New System.Drawing.Point(143, 491)
        Me.ButtonSaveImage.Name = "ButtonSaveImage"
        Me.ButtonSaveImage.Size = New System.Drawing.Size(100, 33)
        Me.ButtonSaveImage.TabIndex = 5
        Me.ButtonSaveImage.Text = "Save Image"
        Me.ButtonSaveImage.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.NumericUpDownOffset)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.ComboBoxChannel)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(263, 111)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parameter"
        '
        'NumericUpDownOffset
        '
        Me.NumericUpDownOffset.Location = New System.Drawing.Point(109, 67)
        Me.NumericUpDownOffset.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.NumericUpDownOffset.Minimum = New Decimal(New Integer() {128, 0, 0, -2147483648})
        Me.NumericUpDownOffset.Name = "NumericUpDownOffset"
        Me.NumericUpDownOffset.Size = New System.Drawing.Size(134, 19)
        Me.NumericUpDownOffset.TabIndex = 1
        Me.NumericUpDownOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownOffset.ThousandsSeparator = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Video Offset："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 12)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Input Channel："
        '
        'ComboBoxChannel
        '
        Me.ComboBoxChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxChannel.FormattingEnabled = True
        Me.ComboBoxChannel.Location = New System.Drawing.Point(109, 29)
        Me.ComboBoxChannel.Name = "ComboBoxChannel"
        Me.ComboBoxChannel.Size = New System.Drawing.Size(134, 20)
        Me.ComboBoxChannel.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(1, 1)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBoxTime)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ButtonSaveImage)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ButtonGrabContinue)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ButtonReLoadIni)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBoxAscope)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ButtonGrabOne)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.CFviImageView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(902, 543)
        Me.SplitContainer1.SplitterDistance = 297
        Me.SplitContainer1.TabIndex = 9
        '
        'Form_RICE0011CHSAMPLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 546)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "Form_RICE0011CHSAMPLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RICE001 1Channel Sample"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDownOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CFviImageView1 As FVIL.Forms.CFviImageView
    Friend WithEvents ButtonGrabContinue As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonPlus As System.Windows.Forms.Button
    Friend WithEvents ButtonFit As System.Windows.Forms.Button
    Friend WithEvents ButtonMag1 As System.Windows.Forms.Button
    Friend WithEvents ButtonGrabOne As System.Windows.Forms.Button
    Friend WithEvents CheckBoxAscope As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonReLoadIni As System.Windows.Forms.Button
    Friend WithEvents TextBoxTime As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSaveImage As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDownOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxChannel As System.Windows.Forms.ComboBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer

End Class
