<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Init
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Thread = New System.ComponentModel.BackgroundWorker()
        Me.styOpacitySrt = New System.Windows.Forms.Timer(Me.components)
        Me.lblLoading = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Thread
        '
        Me.Thread.WorkerReportsProgress = True
        Me.Thread.WorkerSupportsCancellation = True
        '
        'styOpacitySrt
        '
        Me.styOpacitySrt.Enabled = True
        Me.styOpacitySrt.Interval = 1
        '
        'lblLoading
        '
        Me.lblLoading.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLoading.BackColor = System.Drawing.Color.Transparent
        Me.lblLoading.Image = My.Resources.Resources.Setup_gif1
        Me.lblLoading.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblLoading.Location = New System.Drawing.Point(-1, 174)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(258, 117)
        Me.lblLoading.TabIndex = 0
        '
        'Init
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.cover
        Me.ClientSize = New System.Drawing.Size(256, 290)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblLoading)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Init"
        Me.Opacity = 0R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Thread As System.ComponentModel.BackgroundWorker
    Friend WithEvents styOpacitySrt As System.Windows.Forms.Timer
    Friend WithEvents lblLoading As System.Windows.Forms.Label
End Class
