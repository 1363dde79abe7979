Partial Class frmCreate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtCreateEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtCreateCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCreatePassword As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCreateUser As System.Windows.Forms.TextBox
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCreate))
        Me.txtCreateEmail = New System.Windows.Forms.TextBox
        Me.txtCreateCompany = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCreatePassword = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCreateUser = New System.Windows.Forms.TextBox
        Me.btnCreate = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtFrom = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtCreateEmail
        '
        Me.txtCreateEmail.Location = New System.Drawing.Point(128, 120)
        Me.txtCreateEmail.MaxLength = 100
        Me.txtCreateEmail.Name = "txtCreateEmail"
        Me.txtCreateEmail.Size = New System.Drawing.Size(280, 21)
        Me.txtCreateEmail.TabIndex = 23
        Me.txtCreateEmail.Text = ""
        '
        'txtCreateCompany
        '
        Me.txtCreateCompany.Location = New System.Drawing.Point(128, 88)
        Me.txtCreateCompany.MaxLength = 100
        Me.txtCreateCompany.Name = "txtCreateCompany"
        Me.txtCreateCompany.Size = New System.Drawing.Size(280, 21)
        Me.txtCreateCompany.TabIndex = 22
        Me.txtCreateCompany.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 16)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Email Address:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Company Name:"
        '
        'txtCreatePassword
        '
        Me.txtCreatePassword.Location = New System.Drawing.Point(128, 48)
        Me.txtCreatePassword.MaxLength = 100
        Me.txtCreatePassword.Name = "txtCreatePassword"
        Me.txtCreatePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtCreatePassword.Size = New System.Drawing.Size(184, 21)
        Me.txtCreatePassword.TabIndex = 19
        Me.txtCreatePassword.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Password:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "User Name:"
        '
        'txtCreateUser
        '
        Me.txtCreateUser.Location = New System.Drawing.Point(128, 16)
        Me.txtCreateUser.MaxLength = 100
        Me.txtCreateUser.Name = "txtCreateUser"
        Me.txtCreateUser.Size = New System.Drawing.Size(184, 21)
        Me.txtCreateUser.TabIndex = 16
        Me.txtCreateUser.Text = ""
        '
        'btnCreate
        '
        Me.btnCreate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCreate.Location = New System.Drawing.Point(128, 208)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(96, 24)
        Me.btnCreate.TabIndex = 24
        Me.btnCreate.Text = "Create"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(232, 208)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 24)
        Me.btnCancel.TabIndex = 25
        Me.btnCancel.Text = "Cancel"
        '
        'txtFrom
        '
        Me.txtFrom.Location = New System.Drawing.Point(128, 152)
        Me.txtFrom.MaxLength = 100
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(280, 21)
        Me.txtFrom.TabIndex = 26
        Me.txtFrom.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "From Number:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(128, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(336, 16)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Note: International format (omit the + sign) eg: 44779912345678"
        '
        'frmCreate
        '
        Me.AcceptButton = Me.btnCreate
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(474, 240)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFrom)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnCreate)
        Me.Controls.Add(Me.txtCreateEmail)
        Me.Controls.Add(Me.txtCreateCompany)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCreatePassword)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCreateUser)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create New Account"
        Me.ResumeLayout(False)

    End Sub

End Class
