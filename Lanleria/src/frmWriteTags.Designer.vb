<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWriteTags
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWriteTags))
        Me.BW = New System.ComponentModel.BackgroundWorker()
        Me.StatStrip = New System.Windows.Forms.StatusStrip()
        Me.tsslMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslTagWritten = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkTagSearch = New System.Windows.Forms.CheckBox()
        Me.chkProtectTag = New System.Windows.Forms.CheckBox()
        Me.chkVerifyData = New System.Windows.Forms.CheckBox()
        Me.chkReadData = New System.Windows.Forms.CheckBox()
        Me.chkWriteData = New System.Windows.Forms.CheckBox()
        Me.chkFinished = New System.Windows.Forms.CheckBox()
        Me.lblTagId = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkFoundTag = New System.Windows.Forms.CheckBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.PicBox = New System.Windows.Forms.PictureBox()
        Me.llReconnectReader = New System.Windows.Forms.LinkLabel()
        Me.llResetCount = New System.Windows.Forms.LinkLabel()
        Me.StatStrip.SuspendLayout()
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BW
        '
        '
        'StatStrip
        '
        Me.StatStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslMessage, Me.tsslTagWritten})
        Me.StatStrip.Location = New System.Drawing.Point(0, 445)
        Me.StatStrip.Name = "StatStrip"
        Me.StatStrip.Size = New System.Drawing.Size(428, 22)
        Me.StatStrip.TabIndex = 5
        Me.StatStrip.Text = "StatusStrip2"
        '
        'tsslMessage
        '
        Me.tsslMessage.Name = "tsslMessage"
        Me.tsslMessage.Size = New System.Drawing.Size(0, 17)
        '
        'tsslTagWritten
        '
        Me.tsslTagWritten.Name = "tsslTagWritten"
        Me.tsslTagWritten.Size = New System.Drawing.Size(413, 17)
        Me.tsslTagWritten.Spring = True
        Me.tsslTagWritten.Text = "0 Tags Written"
        Me.tsslTagWritten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmrMain
        '
        Me.tmrMain.Enabled = True
        Me.tmrMain.Interval = 500
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(471, 366)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 76)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Write"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkTagSearch
        '
        Me.chkTagSearch.AutoSize = True
        Me.chkTagSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTagSearch.ForeColor = System.Drawing.Color.RosyBrown
        Me.chkTagSearch.Location = New System.Drawing.Point(123, 90)
        Me.chkTagSearch.Name = "chkTagSearch"
        Me.chkTagSearch.Size = New System.Drawing.Size(202, 29)
        Me.chkTagSearch.TabIndex = 8
        Me.chkTagSearch.Text = "Searching for Tag"
        Me.chkTagSearch.UseVisualStyleBackColor = True
        '
        'chkProtectTag
        '
        Me.chkProtectTag.AutoSize = True
        Me.chkProtectTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProtectTag.ForeColor = System.Drawing.Color.RosyBrown
        Me.chkProtectTag.Location = New System.Drawing.Point(117, 413)
        Me.chkProtectTag.Name = "chkProtectTag"
        Me.chkProtectTag.Size = New System.Drawing.Size(184, 29)
        Me.chkProtectTag.TabIndex = 9
        Me.chkProtectTag.Text = "Page Protection"
        Me.chkProtectTag.UseVisualStyleBackColor = True
        Me.chkProtectTag.Visible = False
        '
        'chkVerifyData
        '
        Me.chkVerifyData.AutoSize = True
        Me.chkVerifyData.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVerifyData.ForeColor = System.Drawing.Color.RosyBrown
        Me.chkVerifyData.Location = New System.Drawing.Point(123, 222)
        Me.chkVerifyData.Name = "chkVerifyData"
        Me.chkVerifyData.Size = New System.Drawing.Size(209, 29)
        Me.chkVerifyData.TabIndex = 10
        Me.chkVerifyData.Text = "Verifying Tag Data"
        Me.chkVerifyData.UseVisualStyleBackColor = True
        '
        'chkReadData
        '
        Me.chkReadData.AutoSize = True
        Me.chkReadData.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReadData.ForeColor = System.Drawing.Color.RosyBrown
        Me.chkReadData.Location = New System.Drawing.Point(123, 189)
        Me.chkReadData.Name = "chkReadData"
        Me.chkReadData.Size = New System.Drawing.Size(253, 29)
        Me.chkReadData.TabIndex = 11
        Me.chkReadData.Text = "Reading Data from Tag"
        Me.chkReadData.UseVisualStyleBackColor = True
        '
        'chkWriteData
        '
        Me.chkWriteData.AutoSize = True
        Me.chkWriteData.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWriteData.ForeColor = System.Drawing.Color.RosyBrown
        Me.chkWriteData.Location = New System.Drawing.Point(123, 156)
        Me.chkWriteData.Name = "chkWriteData"
        Me.chkWriteData.Size = New System.Drawing.Size(192, 29)
        Me.chkWriteData.TabIndex = 12
        Me.chkWriteData.Text = "Writing Tag Data"
        Me.chkWriteData.UseVisualStyleBackColor = True
        '
        'chkFinished
        '
        Me.chkFinished.AutoSize = True
        Me.chkFinished.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFinished.ForeColor = System.Drawing.Color.RosyBrown
        Me.chkFinished.Location = New System.Drawing.Point(123, 257)
        Me.chkFinished.Name = "chkFinished"
        Me.chkFinished.Size = New System.Drawing.Size(113, 29)
        Me.chkFinished.TabIndex = 13
        Me.chkFinished.Text = "Finished"
        Me.chkFinished.UseVisualStyleBackColor = True
        '
        'lblTagId
        '
        Me.lblTagId.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTagId.Location = New System.Drawing.Point(118, 19)
        Me.lblTagId.Name = "lblTagId"
        Me.lblTagId.Size = New System.Drawing.Size(258, 24)
        Me.lblTagId.TabIndex = 14
        Me.lblTagId.Text = "0"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 24)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Tag ID"
        '
        'chkFoundTag
        '
        Me.chkFoundTag.AutoSize = True
        Me.chkFoundTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFoundTag.ForeColor = System.Drawing.Color.RosyBrown
        Me.chkFoundTag.Location = New System.Drawing.Point(123, 123)
        Me.chkFoundTag.Name = "chkFoundTag"
        Me.chkFoundTag.Size = New System.Drawing.Size(135, 29)
        Me.chkFoundTag.TabIndex = 16
        Me.chkFoundTag.Text = "Found Tag"
        Me.chkFoundTag.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(123, 362)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(157, 38)
        Me.btnExit.TabIndex = 17
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'PicBox
        '
        Me.PicBox.Location = New System.Drawing.Point(303, 332)
        Me.PicBox.Name = "PicBox"
        Me.PicBox.Size = New System.Drawing.Size(114, 103)
        Me.PicBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBox.TabIndex = 18
        Me.PicBox.TabStop = False
        '
        'llReconnectReader
        '
        Me.llReconnectReader.AutoSize = True
        Me.llReconnectReader.Location = New System.Drawing.Point(13, 418)
        Me.llReconnectReader.Name = "llReconnectReader"
        Me.llReconnectReader.Size = New System.Drawing.Size(98, 13)
        Me.llReconnectReader.TabIndex = 19
        Me.llReconnectReader.TabStop = True
        Me.llReconnectReader.Text = "Reconnect Reader"
        Me.llReconnectReader.Visible = False
        '
        'llResetCount
        '
        Me.llResetCount.AutoSize = True
        Me.llResetCount.Location = New System.Drawing.Point(13, 362)
        Me.llResetCount.Name = "llResetCount"
        Me.llResetCount.Size = New System.Drawing.Size(66, 13)
        Me.llResetCount.TabIndex = 20
        Me.llResetCount.TabStop = True
        Me.llResetCount.Text = "Reset Count"
        '
        'frmWriteTags
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LavenderBlush
        Me.ClientSize = New System.Drawing.Size(428, 467)
        Me.Controls.Add(Me.llResetCount)
        Me.Controls.Add(Me.llReconnectReader)
        Me.Controls.Add(Me.PicBox)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.chkFoundTag)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTagId)
        Me.Controls.Add(Me.chkFinished)
        Me.Controls.Add(Me.chkWriteData)
        Me.Controls.Add(Me.chkReadData)
        Me.Controls.Add(Me.chkVerifyData)
        Me.Controls.Add(Me.chkProtectTag)
        Me.Controls.Add(Me.chkTagSearch)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.StatStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWriteTags"
        Me.Text = "Write Tags"
        Me.StatStrip.ResumeLayout(False)
        Me.StatStrip.PerformLayout()
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BW As System.ComponentModel.BackgroundWorker
    Friend WithEvents StatStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrMain As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkTagSearch As System.Windows.Forms.CheckBox
    Friend WithEvents chkProtectTag As System.Windows.Forms.CheckBox
    Friend WithEvents chkVerifyData As System.Windows.Forms.CheckBox
    Friend WithEvents chkReadData As System.Windows.Forms.CheckBox
    Friend WithEvents chkWriteData As System.Windows.Forms.CheckBox
    Friend WithEvents chkFinished As System.Windows.Forms.CheckBox
    Friend WithEvents lblTagId As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkFoundTag As System.Windows.Forms.CheckBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents tsslTagWritten As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PicBox As System.Windows.Forms.PictureBox
    Friend WithEvents llReconnectReader As System.Windows.Forms.LinkLabel
    Friend WithEvents llResetCount As System.Windows.Forms.LinkLabel
End Class
