<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.tmrMove = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAutoMove = New System.Windows.Forms.Timer(Me.components)
        Me.tmrButton = New System.Windows.Forms.Timer(Me.components)
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.picInfo = New System.Windows.Forms.PictureBox()
        Me.picEnd = New System.Windows.Forms.PictureBox()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.picVia = New System.Windows.Forms.PictureBox()
        Me.cmdDx = New System.Windows.Forms.Button()
        Me.cmdOpzioni = New System.Windows.Forms.Button()
        Me.cmdDoppio = New System.Windows.Forms.Button()
        Me.cmdMove = New System.Windows.Forms.Button()
        Me.PanelMain.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrMain
        '
        Me.tmrMain.Enabled = True
        '
        'lblInfo
        '
        Me.lblInfo.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.lblInfo.Location = New System.Drawing.Point(3, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(232, 15)
        Me.lblInfo.TabIndex = 3
        Me.lblInfo.Text = "lblInfo"
        '
        'tmrMove
        '
        Me.tmrMove.Enabled = True
        Me.tmrMove.Interval = 50
        '
        'tmrAutoMove
        '
        Me.tmrAutoMove.Interval = 1000
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.SystemColors.Control
        Me.PanelMain.Controls.Add(Me.picHelp)
        Me.PanelMain.Controls.Add(Me.picInfo)
        Me.PanelMain.Controls.Add(Me.picEnd)
        Me.PanelMain.Controls.Add(Me.cmdStart)
        Me.PanelMain.Controls.Add(Me.cmdStop)
        Me.PanelMain.Controls.Add(Me.picVia)
        Me.PanelMain.Controls.Add(Me.lblInfo)
        Me.PanelMain.Controls.Add(Me.cmdDx)
        Me.PanelMain.Controls.Add(Me.cmdOpzioni)
        Me.PanelMain.Controls.Add(Me.cmdDoppio)
        Me.PanelMain.Controls.Add(Me.cmdMove)
        Me.PanelMain.Location = New System.Drawing.Point(2, 2)
        Me.PanelMain.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(597, 47)
        Me.PanelMain.TabIndex = 10
        '
        'picHelp
        '
        Me.picHelp.Image = CType(resources.GetObject("picHelp.Image"), System.Drawing.Image)
        Me.picHelp.Location = New System.Drawing.Point(220, 1)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(14, 14)
        Me.picHelp.TabIndex = 12
        Me.picHelp.TabStop = False
        '
        'picInfo
        '
        Me.picInfo.Image = My.Resources.Resources.i
        Me.picInfo.Location = New System.Drawing.Point(204, 1)
        Me.picInfo.Name = "picInfo"
        Me.picInfo.Size = New System.Drawing.Size(14, 14)
        Me.picInfo.TabIndex = 11
        Me.picInfo.TabStop = False
        '
        'picEnd
        '
        Me.picEnd.Image = My.Resources.Resources.x
        Me.picEnd.Location = New System.Drawing.Point(249, 1)
        Me.picEnd.Name = "picEnd"
        Me.picEnd.Size = New System.Drawing.Size(14, 14)
        Me.picEnd.TabIndex = 10
        Me.picEnd.TabStop = False
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.Image = My.Resources.Resources.start22
        Me.cmdStart.Location = New System.Drawing.Point(2, 14)
        Me.cmdStart.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(45, 32)
        Me.cmdStart.TabIndex = 0
        Me.cmdStart.TabStop = False
        Me.cmdStart.UseVisualStyleBackColor = False
        Me.cmdStart.Visible = False
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStop.Image = My.Resources.Resources.pausa
        Me.cmdStop.Location = New System.Drawing.Point(2, 14)
        Me.cmdStop.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(45, 32)
        Me.cmdStop.TabIndex = 1
        Me.cmdStop.TabStop = False
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'picVia
        '
        Me.picVia.Image = CType(resources.GetObject("picVia.Image"), System.Drawing.Image)
        Me.picVia.Location = New System.Drawing.Point(238, 19)
        Me.picVia.Name = "picVia"
        Me.picVia.Size = New System.Drawing.Size(25, 25)
        Me.picVia.TabIndex = 9
        Me.picVia.TabStop = False
        Me.picVia.Tag = "0"
        '
        'cmdDx
        '
        Me.cmdDx.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDx.Image = My.Resources.Resources.destro
        Me.cmdDx.Location = New System.Drawing.Point(49, 14)
        Me.cmdDx.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdDx.Name = "cmdDx"
        Me.cmdDx.Size = New System.Drawing.Size(45, 32)
        Me.cmdDx.TabIndex = 4
        Me.cmdDx.TabStop = False
        Me.cmdDx.UseVisualStyleBackColor = False
        '
        'cmdOpzioni
        '
        Me.cmdOpzioni.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpzioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpzioni.Image = My.Resources.Resources.opzioni
        Me.cmdOpzioni.Location = New System.Drawing.Point(190, 14)
        Me.cmdOpzioni.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdOpzioni.Name = "cmdOpzioni"
        Me.cmdOpzioni.Size = New System.Drawing.Size(45, 32)
        Me.cmdOpzioni.TabIndex = 8
        Me.cmdOpzioni.TabStop = False
        Me.cmdOpzioni.UseVisualStyleBackColor = False
        '
        'cmdDoppio
        '
        Me.cmdDoppio.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDoppio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDoppio.Image = My.Resources.Resources.doppio
        Me.cmdDoppio.Location = New System.Drawing.Point(96, 14)
        Me.cmdDoppio.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdDoppio.Name = "cmdDoppio"
        Me.cmdDoppio.Size = New System.Drawing.Size(45, 32)
        Me.cmdDoppio.TabIndex = 5
        Me.cmdDoppio.TabStop = False
        Me.cmdDoppio.UseVisualStyleBackColor = False
        '
        'cmdMove
        '
        Me.cmdMove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMove.Image = My.Resources.Resources.move
        Me.cmdMove.Location = New System.Drawing.Point(143, 14)
        Me.cmdMove.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdMove.Name = "cmdMove"
        Me.cmdMove.Size = New System.Drawing.Size(45, 32)
        Me.cmdMove.TabIndex = 6
        Me.cmdMove.TabStop = False
        Me.cmdMove.UseVisualStyleBackColor = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(270, 51)
        Me.Controls.Add(Me.PanelMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NoClick 2.0b03"
        Me.TopMost = True
        Me.PanelMain.ResumeLayout(False)
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents tmrMain As System.Windows.Forms.Timer
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents cmdDx As System.Windows.Forms.Button
    Friend WithEvents cmdDoppio As System.Windows.Forms.Button
    Friend WithEvents tmrMove As System.Windows.Forms.Timer
    Friend WithEvents cmdMove As System.Windows.Forms.Button
    Friend WithEvents tmrAutoMove As System.Windows.Forms.Timer
    Friend WithEvents cmdOpzioni As System.Windows.Forms.Button
    Friend WithEvents tmrButton As System.Windows.Forms.Timer
    Friend WithEvents picVia As System.Windows.Forms.PictureBox
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents picEnd As System.Windows.Forms.PictureBox
    Friend WithEvents picInfo As System.Windows.Forms.PictureBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox

End Class
