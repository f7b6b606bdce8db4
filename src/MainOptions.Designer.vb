<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainOptions))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtHomePage = New System.Windows.Forms.TextBox()
        Me.cbxHPage = New System.Windows.Forms.CheckBox()
        Me.cbxDelCookies = New System.Windows.Forms.CheckBox()
        Me.cbxDelCache = New System.Windows.Forms.CheckBox()
        Me.cbxClearHistory = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Radio1 = New System.Windows.Forms.RadioButton()
        Me.MouseTracker = New System.Windows.Forms.Timer(Me.components)
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cbxEnableGestures = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(301, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Assign New HomePage:"
        '
        'txtHomePage
        '
        Me.txtHomePage.Location = New System.Drawing.Point(304, 69)
        Me.txtHomePage.Name = "txtHomePage"
        Me.txtHomePage.Size = New System.Drawing.Size(237, 20)
        Me.txtHomePage.TabIndex = 4
        Me.txtHomePage.Tag = "txtHPage"
        '
        'cbxHPage
        '
        Me.cbxHPage.AutoSize = True
        Me.cbxHPage.BackColor = System.Drawing.Color.Transparent
        Me.cbxHPage.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbxHPage.Location = New System.Drawing.Point(304, 96)
        Me.cbxHPage.Name = "cbxHPage"
        Me.cbxHPage.Size = New System.Drawing.Size(146, 17)
        Me.cbxHPage.TabIndex = 5
        Me.cbxHPage.Tag = "chkCurPage"
        Me.cbxHPage.Text = "Use Currently Open Page"
        Me.cbxHPage.UseVisualStyleBackColor = False
        '
        'cbxDelCookies
        '
        Me.cbxDelCookies.AutoSize = True
        Me.cbxDelCookies.BackColor = System.Drawing.Color.Transparent
        Me.cbxDelCookies.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbxDelCookies.Location = New System.Drawing.Point(304, 172)
        Me.cbxDelCookies.Name = "cbxDelCookies"
        Me.cbxDelCookies.Size = New System.Drawing.Size(176, 17)
        Me.cbxDelCookies.TabIndex = 8
        Me.cbxDelCookies.Tag = "delCookies"
        Me.cbxDelCookies.Text = "Delete Cookies On Browser Exit"
        Me.cbxDelCookies.UseVisualStyleBackColor = False
        '
        'cbxDelCache
        '
        Me.cbxDelCache.AutoSize = True
        Me.cbxDelCache.BackColor = System.Drawing.Color.Transparent
        Me.cbxDelCache.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbxDelCache.Location = New System.Drawing.Point(304, 218)
        Me.cbxDelCache.Name = "cbxDelCache"
        Me.cbxDelCache.Size = New System.Drawing.Size(210, 17)
        Me.cbxDelCache.TabIndex = 9
        Me.cbxDelCache.Tag = "delCache"
        Me.cbxDelCache.Text = "Delete Browser Cache On Browser Exit"
        Me.cbxDelCache.UseVisualStyleBackColor = False
        '
        'cbxClearHistory
        '
        Me.cbxClearHistory.AutoSize = True
        Me.cbxClearHistory.BackColor = System.Drawing.Color.Transparent
        Me.cbxClearHistory.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbxClearHistory.Location = New System.Drawing.Point(304, 266)
        Me.cbxClearHistory.Name = "cbxClearHistory"
        Me.cbxClearHistory.Size = New System.Drawing.Size(163, 17)
        Me.cbxClearHistory.TabIndex = 10
        Me.cbxClearHistory.Tag = "clearHistory"
        Me.cbxClearHistory.Text = "Clear History On Browser Exit"
        Me.cbxClearHistory.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(30, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 45)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Here you can adjust settings " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "that pertain to how the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "brow" & _
            "ser performs."
        '
        'Radio1
        '
        Me.Radio1.AutoSize = True
        Me.Radio1.BackColor = System.Drawing.Color.Transparent
        Me.Radio1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Radio1.Location = New System.Drawing.Point(64, 171)
        Me.Radio1.Name = "Radio1"
        Me.Radio1.Size = New System.Drawing.Size(90, 17)
        Me.Radio1.TabIndex = 11
        Me.Radio1.TabStop = True
        Me.Radio1.Text = "RadioButton1"
        Me.Radio1.UseVisualStyleBackColor = False
        Me.Radio1.Visible = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Gainsboro
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightGray
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(446, 341)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(59, 24)
        Me.btnOK.TabIndex = 14
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightGray
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(511, 341)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(59, 24)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'cbxEnableGestures
        '
        Me.cbxEnableGestures.AutoSize = True
        Me.cbxEnableGestures.BackColor = System.Drawing.Color.Transparent
        Me.cbxEnableGestures.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbxEnableGestures.Location = New System.Drawing.Point(304, 130)
        Me.cbxEnableGestures.Name = "cbxEnableGestures"
        Me.cbxEnableGestures.Size = New System.Drawing.Size(248, 17)
        Me.cbxEnableGestures.TabIndex = 28
        Me.cbxEnableGestures.Text = "Enable Mouse Gestures On Application Startup"
        Me.cbxEnableGestures.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.rocket
        Me.PictureBox1.Location = New System.Drawing.Point(31, 157)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(168, 206)
        Me.PictureBox1.TabIndex = 29
        Me.PictureBox1.TabStop = False
        '
        'MainOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 394)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cbxEnableGestures)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Radio1)
        Me.Controls.Add(Me.cbxClearHistory)
        Me.Controls.Add(Me.cbxDelCache)
        Me.Controls.Add(Me.cbxDelCookies)
        Me.Controls.Add(Me.cbxHPage)
        Me.Controls.Add(Me.txtHomePage)
        Me.Controls.Add(Me.Label2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Main Options"
        Me.TopMost = True
        ' Checked after the form's own settings: its CheckedChanged draws on the form, which
        ' creates the window, and setting ShowInTaskbar after that recreates it and shows it.
        Me.Radio1.Checked = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtHomePage As System.Windows.Forms.TextBox
    Friend WithEvents cbxHPage As System.Windows.Forms.CheckBox
    Friend WithEvents cbxDelCookies As System.Windows.Forms.CheckBox
    Friend WithEvents cbxDelCache As System.Windows.Forms.CheckBox
    Friend WithEvents cbxClearHistory As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Radio1 As System.Windows.Forms.RadioButton
    Friend WithEvents MouseTracker As System.Windows.Forms.Timer
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cbxEnableGestures As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
