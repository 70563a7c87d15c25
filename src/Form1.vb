Imports System.IO

Public Class Form1
    Public secildi As Integer

    Private Sub KlasorAl(ByVal Klasor As String)
        Dim DirInfo() As String
        Try
            DirInfo = Directory.GetDirectories(Klasor)
        Catch Ex As Exception
            Debug.WriteLine("**ERROR** : " & Ex.Message)
        End Try
        ' DirInfo stays Nothing when listing fails, so an unreadable folder is skipped without
        ' stopping the walk of its siblings.
        If Not DirInfo Is Nothing Then
            For index As Integer = LBound(DirInfo) To UBound(DirInfo)
                Me.ListBox1.Items.Add(DirInfo(index))
                ' Each subfolder is listed before its own children. The selected folder itself is
                ' never added; the rename loop takes its files before those of the list.
                Call KlasorAl(DirInfo(index))
            Next
        End If

    End Sub


    ''' <summary>
    ''' Returns "0" when the file was renamed, "1" when the cleaned name equals the old one, and "2"
    ''' when Rename throws.
    ''' </summary>
    Private Function isimdegistir(ByVal Gelen As String) As String

        Dim Klasor As String
        Dim IsimSonuc As String
        Dim isimKalan As String

        ' The path is split at the last folder separator. For example, "C:\a\b_ş.txt" gives the name
        ' "b_ş.txt" and the folder "C:\a\". Only the name part is cleaned.
        isimKalan = Gelen.Substring(Gelen.LastIndexOf(Path.DirectorySeparatorChar) + 1)

        IsimSonuc = IsimIzle(isimKalan)
        Klasor = Gelen.Substring(0, Gelen.LastIndexOf(Path.DirectorySeparatorChar) + 1)
        If isimKalan = IsimSonuc Then
            Return "1" ' değişmeyecek, sonucu aynı
        Else
            Try
                Rename(Klasor & isimKalan, Klasor & IsimSonuc)
            Catch ex As Exception
                Debug.WriteLine("**ERROR** : " & ex.Message)
                Return "2"
            End Try
            Return "0" ' isim değiştirilmiş
        End If

    End Function


    Public Function IsimIzle(ByVal Gelenisim As String) As String
        ' ------------------------------------------------------------------------
        ' bu fonksiyon türkçe harfleri, latin harfleri ile değiştirir.
        ' ------------------------------------------------------------------------
        Dim Tirnak As String
        Tirnak = Gelenisim

        Tirnak = Replace(Tirnak, "ş", "s")
        Tirnak = Replace(Tirnak, "Ş", "S")
        Tirnak = Replace(Tirnak, "ğ", "g")
        Tirnak = Replace(Tirnak, "Ğ", "G")
        Tirnak = Replace(Tirnak, "ü", "u")
        Tirnak = Replace(Tirnak, "Ü", "U")
        Tirnak = Replace(Tirnak, "ö", "o")
        Tirnak = Replace(Tirnak, "Ö", "O")
        Tirnak = Replace(Tirnak, "ç", "c")
        Tirnak = Replace(Tirnak, "Ç", "C")
        Tirnak = Replace(Tirnak, "ı", "i")
        Tirnak = Replace(Tirnak, "İ", "I")
        Tirnak = Replace(Tirnak, "_", " ")
        ' This must run after the underscore step. It is a single pass: "a___b" becomes "a   b"
        ' and then "a  b", which still has two spaces.
        Tirnak = Replace(Tirnak, "  ", " ")
        Return Tirnak
    End Function

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim myData As New DataSet()
        If File.Exists(Application.LocalUserAppDataPath + "\Settings.xml") Then
            myData.ReadXml(Application.LocalUserAppDataPath + "\Settings.xml")
        End If

        secildi = FolderBrowserDialog1.ShowDialog()
        ' ShowDialog returns a DialogResult. secildi keeps this value so the rename button runs
        ' only after the latest dialog was confirmed with OK. A later cancel stores Cancel and
        ' blocks it again.
        If secildi = DialogResult.OK Then
            Me.GroupBox1.Text = FolderBrowserDialog1.SelectedPath
            Me.ToolStripStatusLabel1.Text = "Seçilen Klasör, " & FolderBrowserDialog1.SelectedPath
            Me.ListBox1.Items.Clear()
            Call KlasorAl(FolderBrowserDialog1.SelectedPath)
            If Me.ListBox1.Items.Count = 0 Then
                MessageBox.Show("İsim değişikliği yapılacak klasör bulunamadı." & vbLf & vbLf & FolderBrowserDialog1.SelectedPath & vbLf & vbLf & " alt klasör içermiyor! ", "Uyarı", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Loaded tables are dropped so the file always holds one row with the last folder and
            ' the time.
            myData.Tables.Clear()
            myData.Tables.Add("Settings")

            myData.Tables("Settings").Columns.Add("SonSecilenKlasor")
            myData.Tables("Settings").Columns.Add("Tarih")
            myData.Tables("Settings").Rows.Add(New Object() {FolderBrowserDialog1.SelectedPath, Now})

            myData.WriteXml(Application.LocalUserAppDataPath + "\Settings.xml")

        End If
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If secildi <> DialogResult.OK Then
            MessageBox.Show("Klasör seçmeden dosya isimlerini değiştiremezsiniz.", "Uyarı", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim DosyaAdiDizi() As String
        Dim Sonuc As Integer
        Dim Sonuc1 As String

        Dim DosyasayisiDegisimBasarili, DosyasayisiDegisimBasarisiz, DosyasayisiDegisimDegismedi As Integer
        Dim UYari As String
        UYari = "klasöründe ve alt klasörlerde yer alan dosyaların türkçe harfleri, latin harfleri ile değiştirilecek." & vbLf & "Onaylıyor musunuz?"

        Sonuc = MessageBox.Show(FolderBrowserDialog1.SelectedPath & vbLf & vbLf & UYari, "Dosya isimlendirme kullanıcı onayı", MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button1)
        If Sonuc <> DialogResult.Yes Then
            Exit Sub
        End If

        ' Index -1 stands for the selected folder itself, then come the listed subfolders. The
        ' counters add up over all folders. The label is rewritten after each folder, so it
        ' ends by showing the totals. A folder whose files can't be read is skipped.
        For index As Integer = -1 To Me.ListBox1.Items.Count - 1
            DosyaAdiDizi = Nothing
            Try
                DosyaAdiDizi = Directory.GetFiles(If(index < 0, FolderBrowserDialog1.SelectedPath, Me.ListBox1.Items.Item(index)))
            Catch ex As Exception
                Debug.WriteLine("**ERROR** : " & ex.Message)
            End Try
            If Not DosyaAdiDizi Is Nothing Then
                For index1 As Integer = 0 To UBound(DosyaAdiDizi)
                    Sonuc1 = isimdegistir(DosyaAdiDizi(index1))
                    If Sonuc1 = "0" Then
                        DosyasayisiDegisimBasarili += 1
                        Me.ToolStripStatusLabel1.Text = "Değişti, " & DosyaAdiDizi(index1)
                    ElseIf Sonuc1 = "1" Then
                        DosyasayisiDegisimDegismedi += 1
                        Me.ToolStripStatusLabel1.Text = "Atlandı, " & DosyaAdiDizi(index1)
                    Else
                        DosyasayisiDegisimBasarisiz += 1
                        Me.ToolStripStatusLabel1.Text = "Dosya adı değiştirilemedi! " & DosyaAdiDizi(index1)
                    End If


                Next
            End If

            Me.ToolStripStatusLabel1.Text = "  Değişen (" & DosyasayisiDegisimBasarili.ToString & "),  Atlanan (" & DosyasayisiDegisimDegismedi.ToString & "),  Değiştirilemeyen (" & DosyasayisiDegisimBasarisiz.ToString & ")"

        Next
    End Sub
End Class
