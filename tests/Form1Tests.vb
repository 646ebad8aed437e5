Imports System.Diagnostics
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Xunit

Public Class Form1Tests

  ''' <summary>
  ''' This key both encrypts the test file and is typed as the correct key. As UTF-16 its eight
  ''' characters give 16 bytes, which is a valid 128-bit Rijndael key and IV size.
  ''' </summary>
  Private Const Key As String = "secret12"

  ' Writes a small data set encrypted the way Form1 decrypts it, and returns the .pp file's path.
  Private Shared Function MakePpFile() As String
    Dim ppPath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".pp")
    Dim ds As New DataSet("Players")
    ds.Tables.Add("Player").Columns.Add("Name")
    ds.Tables(0).Rows.Add("Ann")
    ds.Tables(0).Rows.Add("Bob")
    ' The same bytes serve as both key and IV, so decryption only succeeds when given this exact
    ' pair.
    Dim keyBytes() As Byte = New UnicodeEncoding().GetBytes(Key)
    ' Using disposes the crypto stream before the file stream, which writes the final padded block
    ' before the file closes.
    Using fstream As New FileStream(ppPath, FileMode.Create), _
          cstream As New CryptoStream(fstream, New RijndaelManaged().CreateEncryptor(keyBytes, keyBytes), CryptoStreamMode.Write)
      ds.WriteXml(cstream)
    End Using
    Return ppPath
  End Function

  Private Shared Function XmlPathOf(ByVal ppPath As String) As String
    ' Decrypted output is expected beside the input with only the extension changed, so a temp
    ' abc.pp becomes abc.xml.
    Return Path.ChangeExtension(ppPath, "xml")
  End Function

  ' Runs the click while a timer presses OK on the dialog it opens; returns that dialog's caption.
  Private Shared Function DialogCaption(ByVal owner As Form, ByVal click As Action) As String
    Dim caption As String = Nothing
    ' The tick handler runs on the UI thread while the modal dialog pumps messages, so it can
    ' reach the dialog while click() is still blocked.
    Dim timer As New Timer()
    timer.Interval = 100
    AddHandler timer.Tick, Sub()
                             For Each dialog As Form In Application.OpenForms
                               ' Any open form other than the owner counts as the dialog. Stopping
                               ' first keeps a later tick from pressing another form's button.
                               If dialog IsNot owner Then
                                 timer.Stop()
                                 caption = dialog.Text
                                 dialog.AcceptButton.PerformClick()
                                 Exit For
                               End If
                             Next
                           End Sub
    timer.Start()
    click()
    timer.Dispose()
    ' The caption stays Nothing if no dialog appeared during the click.
    Return caption
  End Function

  Private Shared Function Decrypt(ByVal form As Form1, ByVal ppPath As String, ByVal typedKey As String) As String
    ' Controls are found by name, and Button2 is the one that starts decryption.
    form.Controls("xmlPath").Text = ppPath
    form.Controls("decryptKey").Text = typedKey
    Return DialogCaption(form, Sub() CType(form.Controls("Button2"), Button).PerformClick())
  End Function

  <Fact>
  Public Sub DecryptWritesTheXmlBesideThePpFile()
    Dim ppPath As String = MakePpFile()
    Using form As New Form1()
      form.Show()
      Assert.Equal("Decryption Complete", Decrypt(form, ppPath, Key))
    End Using
    Dim ds As New DataSet()
    ds.ReadXml(XmlPathOf(ppPath))
    Assert.Equal("Bob", ds.Tables("Player").Rows(1)("Name"))
  End Sub

  <Fact>
  Public Sub DecryptRefusesMissingPathMissingKeyAndWrongKey()
    Dim ppPath As String = MakePpFile()
    Using form As New Form1()
      form.Show()
      Assert.Equal("No XML file path provided", Decrypt(form, "", Key))
      Assert.Equal("No Decryption Key provided", Decrypt(form, ppPath, ""))
      Assert.Equal("Decrypt Error", Decrypt(form, ppPath, "wrongkey"))
      ' Opening the file read-write shows that the failed attempts left no handle on it.
      File.Open(ppPath, FileMode.Open, FileAccess.ReadWrite).Close()
    End Using
    Assert.False(File.Exists(XmlPathOf(ppPath)))
  End Sub

  <Fact>
  Public Sub HelpAboutOpensTheAboutDialogAndOkClosesIt()
    Using form As New Form1()
      form.Show()
      ' This clicks the first item under the second top-level menu.
      Assert.Equal("About", DialogCaption(form, Sub() form.Menu.MenuItems(1).MenuItems(0).PerformClick()))
      Assert.Equal(1, Application.OpenForms.Count)
    End Using
  End Sub

  <Fact>
  Public Sub CommandLineDecryptsAndExitsOrReportsAWrongKey()
    Dim ppPath As String = MakePpFile()
    Dim exe As String = New Uri(GetType(Form1).Assembly.CodeBase).LocalPath
    ' The arguments are the quoted program path, the quoted .pp path, then the key.
    Using program As Process = Process.Start("mono", """" & exe & """ """ & ppPath & """ wrongkey")
      ' The error's message box keeps the program open.
      Assert.False(program.WaitForExit(5000))
      program.Kill()
    End Using
    Using program As Process = Process.Start("mono", """" & exe & """ """ & ppPath & """ " & Key)
      ' With the right key, the program finishes and exits without any dialog.
      Assert.True(program.WaitForExit(30000))
    End Using
    Assert.True(File.Exists(XmlPathOf(ppPath)))
  End Sub

End Class
