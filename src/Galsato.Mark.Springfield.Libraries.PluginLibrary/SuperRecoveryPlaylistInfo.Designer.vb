<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SuperRecoveryPlaylistInfo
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
        Me.lblHeader = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkDoNotShow = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(12, 9)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(492, 32)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Super Rescue Playlist"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(13, 41)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(491, 35)
        Me.lblInfo.TabIndex = 1
        Me.lblInfo.Text = "You just selected the ""Super Rescue"" playlist. This is a sepcial playlist that sh" & _
            "ows you all the tracks that your device actually sees."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(492, 35)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "This is different than the normal ""All"" playlist in that the normal ""All"" playlis" & _
            "t shows you the same songs that iTunes sees."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(13, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(491, 35)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Normally these two playlists are the same, but sometimes the list of songs that i" & _
            "Tunes can see gets corrupted and iTunes no longer shows you all the same songs t" & _
            "hat the device itself shows."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(491, 35)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "With this ""Super Rescue"" playlist, you can no see all the tracks that the device i" & _
            "tself sees so even if the iTunes version gets corrupted, you can still recover y" & _
            "our tracks from your device."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(13, 181)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(491, 35)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "As far as we know, we are the only ones to offer this type of feature."
        '
        'chkDoNotShow
        '
        Me.chkDoNotShow.AutoSize = True
        Me.chkDoNotShow.Location = New System.Drawing.Point(12, 238)
        Me.chkDoNotShow.Name = "chkDoNotShow"
        Me.chkDoNotShow.Size = New System.Drawing.Size(134, 17)
        Me.chkDoNotShow.TabIndex = 6
        Me.chkDoNotShow.Text = "Do not show this again"
        Me.chkDoNotShow.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(429, 234)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'SuperRecoveryPlaylistInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 269)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkDoNotShow)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SuperRecoveryPlaylistInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Super Rescue Playlist Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkDoNotShow As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
