<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "OK"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Abbrechen"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.Text = "Aktualisierung:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(108, 4)
        Me.ComboBox1.Size = New System.Drawing.Size(128, 22)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabIndex = 1
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(4, 30)
        Me.CheckBox1.Size = New System.Drawing.Size(232, 20)
        Me.CheckBox1.Text = "Automatisch aktualisieren"
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 2
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(4, 56)
        Me.CheckBox2.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox2.Text = "Start:"
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 3
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(108, 56)
        Me.ComboBox2.Size = New System.Drawing.Size(128, 22)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.TabIndex = 4
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(4, 82)
        Me.CheckBox3.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox3.Text = "Ende:"
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabIndex = 5
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Location = New System.Drawing.Point(108, 82)
        Me.ComboBox3.Size = New System.Drawing.Size(128, 22)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.TabIndex = 6
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(4, 108)
        Me.CheckBox4.Size = New System.Drawing.Size(232, 20)
        Me.CheckBox4.Text = "Gerät wach halten"
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.TabIndex = 7
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(4, 134)
        Me.CheckBox5.Size = New System.Drawing.Size(232, 20)
        Me.CheckBox5.Text = "Windsack"
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.TabIndex = 8
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(4, 160)
        Me.CheckBox6.Size = New System.Drawing.Size(232, 20)
        Me.CheckBox6.Text = "Ballon"
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 188)
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.Text = "Temperatur:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 10
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Location = New System.Drawing.Point(108, 186)
        Me.ComboBox4.Size = New System.Drawing.Size(128, 22)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.TabIndex = 11
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Form3"
        Me.Text = "Allgemein"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
End Class
