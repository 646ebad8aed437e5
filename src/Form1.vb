Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

Public Class Form1

  ''' <summary>
  ''' Counts failed decrypt attempts made with the button; it is reset to zero on load and never
  ''' lowered, so failures add up across clicks.
  ''' </summary>
  Private mNumError As Integer

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  ''' <summary>
  ''' Lets the user browse for a .pp file, starting from whatever path is already typed, and writes
  ''' the chosen path back into the text box.
  ''' </summary>
  Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
    Try
      With OpenFileDialog1
        .FileName = xmlPath.Text
        .Title = "Select the Player Participation XML file to decrypt"
        .Multiselect = False
        .Filter = "PP files (*.pp)|*.pp"
        If (.ShowDialog(Me) = DialogResult.OK) Then
          xmlPath.Text = .FileName()
        End If
      End With
    Catch ex As Exception
      MsgBox("Error opening Windows Folder Browser Dialog! Please enter path to XML file manually.", MsgBoxStyle.Critical, "Error")
    End Try
  End Sub

  Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

    ' Start decrypt process
    ' ---------------------

    Try
      ' Both inputs must be non-empty before any file is opened.
      If xmlPath.Text = "" Then
        MsgBox("Please enter the path to the XML file you want to Decrypt.", MsgBoxStyle.Exclamation, "No XML file path provided")
        Exit Sub
      ElseIf decryptKey.Text = "" Then
        MsgBox("Please enter a Decryption Key.", MsgBoxStyle.Exclamation, "No Decryption Key provided")
        Exit Sub
      End If
    Catch ex As Exception
      MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "Application Error")
      Exit Sub
    End Try

    Try
      Using fstream As New System.IO.FileStream(xmlPath.Text, FileMode.Open, FileAccess.Read)
        Dim uencode As New UnicodeEncoding()
        ' UTF-16 gives two bytes per character, so an 8-character key yields 16 bytes.
        Dim byteKey() As Byte = uencode.GetBytes(decryptKey.Text)

        Dim rijn As New RijndaelManaged()

        ' The same bytes serve as key and IV, so their length must be valid for both; with the
        ' default 16-byte block, only an 8-character key meets that.
        Dim cstream As New CryptoStream(fstream, _
                                        rijn.CreateDecryptor(byteKey, byteKey), _
                                        CryptoStreamMode.Read)

        Dim ds As New DataSet

        ' Reading the XML pulls data through the decryptor, so a wrong key surfaces here as an
        ' exception.
        ds.ReadXml(cstream)

        fstream.Close()

        ' Replaces the last two characters of the path with "xml", so "data.pp" becomes "data.xml"
        ' beside the source.
        ds.WriteXml(Microsoft.VisualBasic.Left(xmlPath.Text, Len(xmlPath.Text) - 2) & "xml")
      End Using
      MsgBox("XML File decrypted succesfully! Decrypted File Location: '" & Microsoft.VisualBasic.Left(xmlPath.Text, Len(xmlPath.Text) - 2) & "xml'", MsgBoxStyle.Information, "Decryption Complete")
    Catch ex As Exception
      ' Any failure counts here, including a missing file, not only a wrong key.
      mNumError = mNumError + 1
      ' On the fifth failure the process ends at once.
      If mNumError >= 5 Then
        MsgBox("You've supplied the wrong Decrypt Key too many times. Application will shut down.", MsgBoxStyle.Critical, "Wrong Decrypt Key")
        End
      End If

      MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "Decrypt Error")
    End Try

  End Sub

  Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
    End
  End Sub

  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' When the application is started with the path of an encrypted XML file (.pp) and a key on the
    ' command line, decrypt immediately and close down out of the application.

    mNumError = 0

    Dim cmds As String()
    cmds = Environment.GetCommandLineArgs()

    ' Index 0 is the program path, so a length of 3 means exactly a file path and a key.
    If cmds.Length = 3 Then

      Try
        Using fstream As New System.IO.FileStream(cmds(1), FileMode.Open, FileAccess.Read)
          Dim uencode As New UnicodeEncoding()
          Dim byteKey() As Byte = uencode.GetBytes(cmds(2))

          Dim rijn As New RijndaelManaged()

          Dim cstream As New CryptoStream(fstream, _
                                          rijn.CreateDecryptor(byteKey, byteKey), _
                                          CryptoStreamMode.Read)

          Dim ds As New DataSet

          ds.ReadXml(cstream)

          fstream.Close()

          ds.WriteXml(Microsoft.VisualBasic.Left(cmds(1), Len(cmds(1)) - 2) & "xml")
        End Using
        ' After a successful command-line decrypt, the form never appears. On failure, the error
        ' is shown and the form stays open for manual use.
        Application.Exit()
        Me.Close()
        End
      Catch ex As Exception
        MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "Decrypt Error")
      End Try

    End If

  End Sub

  Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
    End
  End Sub

  Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
    ' Opens the About form modally over this form.
    Dim frmAbout As New About
    frmAbout.ShowDialog(Me)
  End Sub

End Class
