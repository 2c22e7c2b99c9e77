<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.Main_Menu_System_Settings_Label = New System.Windows.Forms.Label()
        Me.Main_Menu_Admin_Tools_Label = New System.Windows.Forms.Label()
        Me.Main_Menu_Toolbox_Label = New System.Windows.Forms.Label()
        Me.Main_Menu_My_Tools_Label = New System.Windows.Forms.Label()
        Me.Settings_ListView_View_ComboBox = New System.Windows.Forms.ComboBox()
        Me.MyTools_ListView = New System.Windows.Forms.ListView()
        Me.MyTools_Name_ColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'Main_Menu_System_Settings_Label
        '
        Me.Main_Menu_System_Settings_Label.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_Menu_System_Settings_Label.Location = New System.Drawing.Point(12, 12)
        Me.Main_Menu_System_Settings_Label.Name = "Main_Menu_System_Settings_Label"
        Me.Main_Menu_System_Settings_Label.Size = New System.Drawing.Size(130, 25)
        Me.Main_Menu_System_Settings_Label.TabIndex = 0
        Me.Main_Menu_System_Settings_Label.Text = "System Settings"
        '
        'Main_Menu_Admin_Tools_Label
        '
        Me.Main_Menu_Admin_Tools_Label.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_Menu_Admin_Tools_Label.Location = New System.Drawing.Point(12, 42)
        Me.Main_Menu_Admin_Tools_Label.Name = "Main_Menu_Admin_Tools_Label"
        Me.Main_Menu_Admin_Tools_Label.Size = New System.Drawing.Size(130, 25)
        Me.Main_Menu_Admin_Tools_Label.TabIndex = 1
        Me.Main_Menu_Admin_Tools_Label.Text = "Admin Tools"
        '
        'Main_Menu_Toolbox_Label
        '
        Me.Main_Menu_Toolbox_Label.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_Menu_Toolbox_Label.Location = New System.Drawing.Point(12, 72)
        Me.Main_Menu_Toolbox_Label.Name = "Main_Menu_Toolbox_Label"
        Me.Main_Menu_Toolbox_Label.Size = New System.Drawing.Size(130, 25)
        Me.Main_Menu_Toolbox_Label.TabIndex = 2
        Me.Main_Menu_Toolbox_Label.Text = "Toolbox"
        '
        'Main_Menu_My_Tools_Label
        '
        Me.Main_Menu_My_Tools_Label.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_Menu_My_Tools_Label.Location = New System.Drawing.Point(12, 102)
        Me.Main_Menu_My_Tools_Label.Name = "Main_Menu_My_Tools_Label"
        Me.Main_Menu_My_Tools_Label.Size = New System.Drawing.Size(130, 25)
        Me.Main_Menu_My_Tools_Label.TabIndex = 3
        Me.Main_Menu_My_Tools_Label.Text = "My Tools"
        '
        'Settings_ListView_View_ComboBox
        '
        Me.Settings_ListView_View_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Settings_ListView_View_ComboBox.Items.AddRange(New Object() {"LargeIcon", "Details", "SmallIcon", "List", "Tile"})
        Me.Settings_ListView_View_ComboBox.Location = New System.Drawing.Point(12, 142)
        Me.Settings_ListView_View_ComboBox.Name = "Settings_ListView_View_ComboBox"
        Me.Settings_ListView_View_ComboBox.Size = New System.Drawing.Size(130, 21)
        Me.Settings_ListView_View_ComboBox.TabIndex = 4
        '
        'MyTools_ListView
        '
        Me.MyTools_ListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyTools_ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.MyTools_Name_ColumnHeader})
        Me.MyTools_ListView.Location = New System.Drawing.Point(154, 12)
        Me.MyTools_ListView.Name = "MyTools_ListView"
        Me.MyTools_ListView.Size = New System.Drawing.Size(418, 337)
        Me.MyTools_ListView.TabIndex = 5
        Me.MyTools_ListView.Visible = False
        '
        'MyTools_Name_ColumnHeader
        '
        Me.MyTools_Name_ColumnHeader.Text = "Name"
        Me.MyTools_Name_ColumnHeader.Width = 300
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(584, 361)
        Me.Controls.Add(Me.MyTools_ListView)
        Me.Controls.Add(Me.Settings_ListView_View_ComboBox)
        Me.Controls.Add(Me.Main_Menu_My_Tools_Label)
        Me.Controls.Add(Me.Main_Menu_Toolbox_Label)
        Me.Controls.Add(Me.Main_Menu_Admin_Tools_Label)
        Me.Controls.Add(Me.Main_Menu_System_Settings_Label)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "aSysPanel"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Main_Menu_System_Settings_Label As Label
    Friend WithEvents Main_Menu_Admin_Tools_Label As Label
    Friend WithEvents Main_Menu_Toolbox_Label As Label
    Friend WithEvents Main_Menu_My_Tools_Label As Label
    Friend WithEvents Settings_ListView_View_ComboBox As ComboBox
    Friend WithEvents MyTools_ListView As ListView
    Friend WithEvents MyTools_Name_ColumnHeader As ColumnHeader
End Class
