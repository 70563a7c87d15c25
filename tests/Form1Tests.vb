' Drives a real Form1 as a user would: clicks its toolbar buttons and answers its dialogs.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own empty temporary folder, and Dispose deletes it recursively
    ''' along with every file the test wrote.
    ''' </summary>
    Private ReadOnly Kok As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Pencere As New WindowsApplication29.Form1()
    ' Caption and text of each dialog that opened, in order.
    Private ReadOnly Gorulen As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(Kok)
        ' The form must be shown before its toolbar buttons are clicked; the Tick handler later
        ' tells it apart from dialogs by reference.
        Pencere.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Pencere.Dispose()
        Directory.Delete(Kok, True)
    End Sub

    ''' <summary>
    ''' Writes a file at a path relative to Kok, creating any missing parent folders, with its
    ''' relative path as content. For example, "a/y.txt" becomes Kok/a/y.txt, and the full path is
    ''' returned.
    ''' </summary>
    Private Function Dosya(ByVal Yol As String) As String
        Dim Tam As String = Path.Combine(Kok, Yol)
        Directory.CreateDirectory(Path.GetDirectoryName(Tam))
        File.WriteAllText(Tam, Yol)
        Return Tam
    End Function

    ' Clicks the button and answers each dialog it opens with the next button text; a dialog
    ' beyond the answers is closed, so a test fails instead of hanging.
    Private Sub Tikla(ByVal Dugme As ToolStripButton, ByVal ParamArray Cevaplar() As String)
        Dim Sira As Integer = 0
        ' The click below blocks while a modal dialog runs its own message loop, and this form
        ' timer ticks inside that loop, so it is what answers the dialog.
        Dim Saat As New Timer With {.Interval = 50}
        AddHandler Saat.Tick,
            Sub()
                Dim Acik As Form = Nothing
                ' Takes the last visible form other than the main window as the open dialog.
                For Each Pen As Form In Application.OpenForms
                    If Pen IsNot Pencere AndAlso Pen.Visible Then Acik = Pen
                Next
                ' No dialog is up yet, so the handler waits for a later tick.
                If Acik Is Nothing Then Return
                ' Mono's MessageBox paints its text itself and keeps it in this field.
                Dim Metin = Acik.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Gorulen.Add(Acik.Text & ": " & Metin?.GetValue(Acik))
                ' Closing a dialog that has no answer left lets the blocked click return. The
                ' final assert only checks that every given answer was used.
                If Sira >= Cevaplar.Length Then Acik.Close() : Return
                Bul(Acik, Cevaplar(Sira)).PerformClick()
                Sira += 1
            End Sub
        Saat.Start()
        Dugme.PerformClick()
        ' Disposing stops the timer, so it cannot answer dialogs opened by a later click.
        Saat.Dispose()
        Assert.Equal(Cevaplar.Length, Sira)
    End Sub

    ''' <summary>
    ''' Depth-first search that returns the first Button with the given text, or Nothing if there is
    ''' none.
    ''' </summary>
    Private Function Bul(ByVal Kap As Control, ByVal Yazi As String) As Button
        For Each Ic As Control In Kap.Controls
            If TypeOf Ic Is Button AndAlso Ic.Text = Yazi Then Return Ic
            Dim Alt As Button = Bul(Ic, Yazi)
            If Alt IsNot Nothing Then Return Alt
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Presetting SelectedPath makes "OK" in the folder dialog choose Kok. Any dialog after that
    ''' one is closed by Tikla.
    ''' </summary>
    Private Sub Sec(ByVal Cevap As String)
        Pencere.FolderBrowserDialog1.SelectedPath = Kok
        Tikla(Pencere.ToolStripButton1, Cevap)
    End Sub

    <Fact>
    Public Sub AcilistaAracCubuguListeVeDurumCubuguGorunur()
        Assert.Equal("isim değişikliği", Pencere.Text)
        Assert.NotNull(Pencere.ToolStripButton1.Image)
        Assert.NotNull(Pencere.ToolStripButton2.Image)
        Assert.Equal("Klasör Listesi", Pencere.GroupBox1.Text)
        Assert.True(Pencere.ListBox1.Visible)
        Assert.True(Pencere.StatusStrip1.Visible)
    End Sub

    <Fact>
    Public Sub KlasorSecimiAltKlasorleriListelerVeAyariYazar()
        Dosya(Path.Combine("b", "c", "x.txt"))
        Dosya(Path.Combine("a", "y.txt"))
        Sec("OK")
        ' After choosing the folder twice, the list holds a, b and b/c once each, not six entries.
        ' Settings.xml likewise keeps a single row.
        Sec("OK")

        Dim Liste As New List(Of String)
        For Each Oge As String In Pencere.ListBox1.Items
            Liste.Add(Oge)
        Next
        Assert.Equal(3, Liste.Count)
        Assert.Contains(Path.Combine(Kok, "a"), Liste)
        Assert.Equal(Path.Combine(Kok, "b", "c"), Liste(Liste.IndexOf(Path.Combine(Kok, "b")) + 1))
        Assert.Equal(Kok, Pencere.GroupBox1.Text)
        Assert.Equal("Seçilen Klasör, " & Kok, Pencere.ToolStripStatusLabel1.Text)

        Dim Ayar As New DataSet()
        Ayar.ReadXml(Path.Combine(Application.LocalUserAppDataPath, "Settings.xml"))
        Assert.Equal(1, Ayar.Tables("Settings").Rows.Count)
        Assert.Equal(Kok, Ayar.Tables("Settings").Rows(0)("SonSecilenKlasor"))
        Assert.NotEmpty(Ayar.Tables("Settings").Rows(0)("Tarih").ToString)
    End Sub

    <Fact>
    Public Sub IsimDegisikligiKlasorVeAltKlasorlerdekiDosyalariTemizler()
        Dosya(Path.Combine("alt_bir", "şarkı_1.txt"))
        Dosya(Path.Combine("alt_bir", "plain.txt"))
        Dosya(Path.Combine("alt_bir", "içi", "Ödev__son.txt"))
        Dosya(Path.Combine("Müzik", "a_b.txt"))
        Dosya(Path.Combine("Müzik", "a b.txt"))
        Dosya("üst_ş.txt")
        ' The folder is listed at selection and then deleted before the rename runs.
        Dim Tasinan As String = Path.GetDirectoryName(Dosya(Path.Combine("taşınan", "ş.txt")))
        Sec("OK")
        ' A listed folder that is gone by the time of the rename is skipped; the others still run.
        Directory.Delete(Tasinan, True)
        Tikla(Pencere.ToolStripButton2, "Yes")

        For Each Yol As String In {Path.Combine("alt_bir", "sarki 1.txt"), Path.Combine("alt_bir", "plain.txt"), Path.Combine("alt_bir", "içi", "Odev son.txt"), Path.Combine("Müzik", "a_b.txt"), "ust s.txt"}
            Assert.True(File.Exists(Path.Combine(Kok, Yol)), Yol)
        Next
        ' Three names change (şarkı_1, Ödev__son, üst_ş). plain.txt and "a b.txt" already fit, and
        ' a_b.txt stays because its new name "a b.txt" is taken. The file in the deleted folder is
        ' in no count.
        Assert.EndsWith("Değişen (3),  Atlanan (2),  Değiştirilemeyen (1)", Pencere.ToolStripStatusLabel1.Text)
    End Sub

    <Fact>
    Public Sub IsimIzleTurkceHarfleriVeAltCizgiyiDegistirir()
        ' Three underscores become two spaces here, while ı and İ become i and I.
        Assert.Equal("sSgGuUoOcCiI a  b", Pencere.IsimIzle("şŞğĞüÜöÖçÇıİ_a___b"))
    End Sub

    <Fact>
    Public Sub AltKlasoruOlmayanSecimUyariVerir()
        Sec("OK")
        Assert.Empty(Pencere.ListBox1.Items)
        ' Gorulen(0) is the folder dialog, and index 1 is the warning that follows it.
        Assert.StartsWith("Uyarı: İsim değişikliği yapılacak klasör bulunamadı.", Gorulen(1))
    End Sub

    <Fact>
    Public Sub KlasorSecilmedenVeyaIptalEdilinceIsimDegismez()
        Dim Eski As String = Dosya(Path.Combine("alt", "ş.txt"))
        Tikla(Pencere.ToolStripButton2, "OK")
        Sec("OK")
        Sec("Cancel")
        Tikla(Pencere.ToolStripButton2, "OK")
        ' The dialogs seen are the warning, the two folder dialogs, and the warning again, because
        ' cancelling leaves no folder chosen.
        Assert.Equal(4, Gorulen.Count)
        Assert.Equal("Uyarı: Klasör seçmeden dosya isimlerini değiştiremezsiniz.", Gorulen(0))
        Assert.Equal(Gorulen(0), Gorulen(3))
        Assert.True(File.Exists(Eski))
    End Sub

    <Fact>
    Public Sub OnaylanmazsaIsimDegismez()
        Dim Eski As String = Dosya(Path.Combine("alt", "ş.txt"))
        Sec("OK")
        ' Answering "No" to the confirmation leaves the file under its old name.
        Tikla(Pencere.ToolStripButton2, "No")
        Assert.True(File.Exists(Eski))
    End Sub
End Class
