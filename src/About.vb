''' <summary>
''' Sets the version label from this assembly's version number on construction.
''' </summary>
Public Class About

  Public Sub New()
    MyBase.New()
    InitializeComponent()
    lblVersion.Text = "Version " & GetType(About).Assembly.GetName().Version.ToString()
  End Sub

End Class
