Option Strict Off
Option Explicit On
Partial Class Form1
#Region "Windows フォーム デザイナで生成されたコード "
    'フォームは、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents RelayOff As System.Windows.Forms.Button
    Public WithEvents RelayOn As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Label2 = New System.Windows.Forms.Label
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.RelayOff = New System.Windows.Forms.Button
        Me.RelayOn = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(241, 33)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "各ボタンを押下するとリレーがOnOffします。"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Bitmap)
        Me.Picture1.Location = New System.Drawing.Point(162, 81)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(16, 16)
        Me.Picture1.TabIndex = 13
        Me.Picture1.TabStop = False
        '
        'RelayOff
        '
        Me.RelayOff.BackColor = System.Drawing.SystemColors.Control
        Me.RelayOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.RelayOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RelayOff.Location = New System.Drawing.Point(162, 145)
        Me.RelayOff.Name = "RelayOff"
        Me.RelayOff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RelayOff.Size = New System.Drawing.Size(113, 41)
        Me.RelayOff.TabIndex = 12
        Me.RelayOff.Text = "RelayOff"
        '
        'RelayOn
        '
        Me.RelayOn.BackColor = System.Drawing.SystemColors.Control
        Me.RelayOn.Cursor = System.Windows.Forms.Cursors.Default
        Me.RelayOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RelayOn.Location = New System.Drawing.Point(18, 145)
        Me.RelayOn.Name = "RelayOn"
        Me.RelayOn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RelayOn.Size = New System.Drawing.Size(113, 41)
        Me.RelayOn.TabIndex = 11
        Me.RelayOn.Text = "RelayOn"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(122, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(33, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Coil"
        '
        'Timer1
        '
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(292, 214)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Picture1, Me.RelayOff, Me.RelayOn, Me.Label1, Me.Label2})
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
