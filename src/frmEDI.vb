<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDI
    Inherits Form

    Private _frmChungGu      As frmChungGu
    Public MainForm As Object

    Private sX As Long
    Private sY As Long

    Private itemID As Long
    Private IsSubMenu As Boolean

    ''' <summary>
    ''' Starts as Nothing, so code that reads it must check for Nothing before indexing.
    ''' </summary>
    Private acpR As acceptRecord() = Nothing

    Public Sub New(ByVal frmChungGu As frmChungGu)
        ' Stored before InitializeComponent runs, so the reference is already set by the time any
        ' control is created.
        _frmChungGu = frmChungGu
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only on explicit disposal, never from a finalizer. Here components stays Nothing
            ' because InitializeComponent never assigns it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form still disposes itself and its controls even if disposing
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDI))
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.picImg = New System.Windows.Forms.PictureBox()
        Me.pnlCenter = New System.Windows.Forms.Panel()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.pnlTitle.SuspendLayout()
        CType(Me.picImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCenter.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(1006, 31)
        Me.pnlTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 82
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        '
        '
        '
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Font = New System.Drawing.Font("돋움", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.FontBold = True
        Me.lblTitle.Location = New System.Drawing.Point(12, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(90, 23)
        Me.lblTitle.TabIndex = 6
        Me.lblTitle.Text = "EDI 송수신"
        '
        'picImg
        '
        Me.picImg.BackgroundImage = CType(resources.GetObject("picImg.BackgroundImage"), System.Drawing.Image)
        Me.picImg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picImg.Location = New System.Drawing.Point(0, 0)
        Me.picImg.Name = "picImg"
        Me.picImg.Size = New System.Drawing.Size(1006, 568)
        Me.picImg.TabIndex = 98
        Me.picImg.TabStop = False
        '
        'pnlCenter
        '
        Me.pnlCenter.Controls.Add(Me.Bar)
        Me.pnlCenter.Controls.Add(Me.picImg)
        Me.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCenter.Location = New System.Drawing.Point(0, 31)
        Me.pnlCenter.Name = "pnlCenter"
        Me.pnlCenter.Size = New System.Drawing.Size(1006, 568)
        Me.pnlCenter.TabIndex = 102
        '
        'Bar
        '
        '
        '
        '
        Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar.Location = New System.Drawing.Point(0, 548)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(1006, 20)
        Me.Bar.TabIndex = 99
        Me.Bar.Text = "ProgressBarX1"
        Me.Bar.Visible = False
        '
        'frmEDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1006, 599)
        Me.Controls.Add(Me.pnlCenter)
        Me.Controls.Add(Me.pnlTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDI"
        Me.Text = "frmEDI"
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTitle.PerformLayout()
        CType(Me.picImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCenter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Docked to the top at 31 pixels high; pnlCenter fills the rest of the client area, 599 − 31 =
    ''' 568 pixels.
    ''' </summary>
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents picImg As PictureBox
    Friend WithEvents pnlCenter As Panel
    ''' <summary>
    ''' Starts hidden and docked to the bottom of pnlCenter at 20 pixels high, which puts its top at
    ''' 568 − 20 = 548.
    ''' </summary>
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
End Class
