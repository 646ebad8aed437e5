Partial Public Class About
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso Not (components Is Nothing) Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.lblName = New System.Windows.Forms.Label
    Me.lblVersion = New System.Windows.Forms.Label
    Me.btnOK = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'lblName
    '
    Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblName.Location = New System.Drawing.Point(16, 16)
    Me.lblName.Name = "lblName"
    Me.lblName.Size = New System.Drawing.Size(280, 16)
    Me.lblName.TabIndex = 0
    Me.lblName.Text = "Player Participation XML File Decryptor"
    '
    'lblVersion
    '
    Me.lblVersion.Location = New System.Drawing.Point(16, 40)
    Me.lblVersion.Name = "lblVersion"
    Me.lblVersion.Size = New System.Drawing.Size(280, 16)
    Me.lblVersion.TabIndex = 1
    '
    'btnOK
    '
    Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.btnOK.Location = New System.Drawing.Point(120, 72)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.TabIndex = 2
    Me.btnOK.Text = "OK"
    '
    'About
    '
    Me.AcceptButton = Me.btnOK
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(312, 112)
    Me.Controls.Add(Me.btnOK)
    Me.Controls.Add(Me.lblVersion)
    Me.Controls.Add(Me.lblName)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "About"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "About"
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents lblName As System.Windows.Forms.Label
  Friend WithEvents lblVersion As System.Windows.Forms.Label
  Friend WithEvents btnOK As System.Windows.Forms.Button

End Class
