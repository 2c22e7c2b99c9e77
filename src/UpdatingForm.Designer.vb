<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdatingForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpdatingForm))
        Me.aSysPanel_Run_Auto_Update_Label = New System.Windows.Forms.Label()
        Me.Update_Message_Label = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Update_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Offline_Update_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'aSysPanel_Run_Auto_Update_Label
        '
        Me.aSysPanel_Run_Auto_Update_Label.AutoSize = True
        Me.aSysPanel_Run_Auto_Update_Label.Location = New System.Drawing.Point(421, 181)
        Me.aSysPanel_Run_Auto_Update_Label.Name = "aSysPanel_Run_Auto_Update_Label"
        Me.aSysPanel_Run_Auto_Update_Label.Size = New System.Drawing.Size(40, 13)
        Me.aSysPanel_Run_Auto_Update_Label.TabIndex = 7
        Me.aSysPanel_Run_Auto_Update_Label.Text = "Label3"
        Me.aSysPanel_Run_Auto_Update_Label.Visible = False
        '
        'Update_Message_Label
        '
        Me.Update_Message_Label.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update_Message_Label.Location = New System.Drawing.Point(15, 49)
        Me.Update_Message_Label.Name = "Update_Message_Label"
        Me.Update_Message_Label.Size = New System.Drawing.Size(476, 112)
        Me.Update_Message_Label.TabIndex = 6
        Me.Update_Message_Label.Text = "An update is being installed so aSysPanel will start in a moment."
        Me.Update_Message_Label.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(167, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 21)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "aSysPanel Update"
        '
        'Update_Timer
        '
        Me.Update_Timer.Interval = 2000
        '
        'Offline_Update_Timer
        '
        Me.Offline_Update_Timer.Interval = 8000
        '
        'UpdatingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(506, 203)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.aSysPanel_Run_Auto_Update_Label)
        Me.Controls.Add(Me.Update_Message_Label)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "UpdatingForm"
        Me.Text = "aSysPanel Updating"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents aSysPanel_Run_Auto_Update_Label As Label
    Friend WithEvents Update_Message_Label As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Update_Timer As Timer
    Friend WithEvents Offline_Update_Timer As Timer
End Class
