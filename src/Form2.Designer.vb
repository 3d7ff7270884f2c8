<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.lstNetworks = New System.Windows.Forms.ListBox()
        Me.lblNetwork = New System.Windows.Forms.Label()
        Me.lblDown = New System.Windows.Forms.Label()
        Me.lblUp = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblNetworkCaption = New System.Windows.Forms.Label()
        Me.tmrSek = New System.Windows.Forms.Timer(Me.components)
        Me.txtNetInfo = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lstNetworks
        '
        Me.lstNetworks.FormattingEnabled = True
        Me.lstNetworks.Location = New System.Drawing.Point(0, 0)
        Me.lstNetworks.Name = "lstNetworks"
        Me.lstNetworks.Size = New System.Drawing.Size(883, 147)
        Me.lstNetworks.TabIndex = 0
        '
        'lblNetwork
        '
        Me.lblNetwork.AutoSize = True
        Me.lblNetwork.Location = New System.Drawing.Point(545, 169)
        Me.lblNetwork.Name = "lblNetwork"
        Me.lblNetwork.Size = New System.Drawing.Size(16, 13)
        Me.lblNetwork.TabIndex = 13
        Me.lblNetwork.Text = "..."
        '
        'lblDown
        '
        Me.lblDown.AutoSize = True
        Me.lblDown.Location = New System.Drawing.Point(637, 247)
        Me.lblDown.Name = "lblDown"
        Me.lblDown.Size = New System.Drawing.Size(16, 13)
        Me.lblDown.TabIndex = 12
        Me.lblDown.Text = "..."
        '
        'lblUp
        '
        Me.lblUp.AutoSize = True
        Me.lblUp.Location = New System.Drawing.Point(637, 225)
        Me.lblUp.Name = "lblUp"
        Me.lblUp.Size = New System.Drawing.Size(16, 13)
        Me.lblUp.TabIndex = 11
        Me.lblUp.Text = "..."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(487, 247)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Downloadgeschwindigkeit:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(487, 225)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Uploadgeschwindigkeit:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(487, 198)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Geschwindigkeiten"
        '
        'lblNetworkCaption
        '
        Me.lblNetworkCaption.AutoSize = True
        Me.lblNetworkCaption.Location = New System.Drawing.Point(484, 169)
        Me.lblNetworkCaption.Name = "lblNetworkCaption"
        Me.lblNetworkCaption.Size = New System.Drawing.Size(55, 13)
        Me.lblNetworkCaption.TabIndex = 7
        Me.lblNetworkCaption.Text = "Netzwerk:"
        '
        'tmrSek
        '
        Me.tmrSek.Interval = 1000
        '
        'txtNetInfo
        '
        Me.txtNetInfo.Location = New System.Drawing.Point(0, 154)
        Me.txtNetInfo.Multiline = True
        Me.txtNetInfo.Name = "txtNetInfo"
        Me.txtNetInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNetInfo.Size = New System.Drawing.Size(478, 294)
        Me.txtNetInfo.TabIndex = 14
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 460)
        Me.Controls.Add(Me.txtNetInfo)
        Me.Controls.Add(Me.lblNetwork)
        Me.Controls.Add(Me.lblDown)
        Me.Controls.Add(Me.lblUp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNetworkCaption)
        Me.Controls.Add(Me.lstNetworks)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Netzwerk"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstNetworks As System.Windows.Forms.ListBox
    Friend WithEvents lblNetwork As System.Windows.Forms.Label
    Friend WithEvents lblDown As System.Windows.Forms.Label
    Friend WithEvents lblUp As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNetworkCaption As System.Windows.Forms.Label
    Friend WithEvents tmrSek As System.Windows.Forms.Timer
    Friend WithEvents txtNetInfo As System.Windows.Forms.TextBox
End Class
