Imports System.IO
Imports System.Net
Imports System.Reflection
Imports Xunit

Public Class Form1Tests
    ' Shows the main window as the program does.
    Private Shared Function Start() As Form1
        ' Form1's Load runs inside Show, and DoEvents then pumps any pending window messages
        ' before the test reads the controls.
        Dim f As New Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Presses a button and returns the text of each message box it opens, closing each one.
    Private Shared Function Press(ByVal b As Button) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        ' This is a Windows Forms timer, so it still ticks inside the modal loop of each box that
        ' opens during PerformClick. Each tick reads the private msgbox_text field of every open
        ' form other than Form1, then closes that form.
        AddHandler t.Tick, Sub()
                               ' ToList copies OpenForms first, because closing a form inside the
                               ' loop would change the collection being enumerated.
                               For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not TypeOf box Is Form1 Then
                                       seen.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                       box.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        b.PerformClick()
        ' Disposing stops the timer once the click has returned, so it cannot close boxes raised
        ' by a later press.
        t.Dispose()
        Return seen
    End Function

    Private Shared Function Texts(ByVal nodes As TreeNodeCollection) As String()
        ' Only the direct children's texts are returned, in order; deeper levels are checked by
        ' passing a node's own Nodes.
        Return nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
    End Function

    <Fact>
    Sub MainWindowStarts()
        ' Using disposes the form at the end of each test, so old windows do not stay in
        ' OpenForms, which Press scans.
        Using f = Start()
            Assert.True(f.Visible)
            ' These indexes are reused by later tests: 1 is Olahraga, 2 is LifeStyle and 3 is
            ' Otomotif.
            Assert.Equal({"Teknologi", "Olahraga", "LifeStyle", "Otomotif"}, f.ComboBox1.Items.Cast(Of String))
            Assert.Equal("Teknologi", f.ComboBox1.Text)
            ' The picker starts on 15 Oct 2011, the day of the feed items, so a search without a
            ' word finds items.
            Assert.Equal(New Date(2011, 10, 15), f.DateTimePicker1.Value)
            Assert.True(f.TextBox1.Visible)
            Assert.Equal("Go", f.Button1.Text)
            Assert.Equal("Search", f.Button2.Text)
        End Using
    End Sub

    <Fact>
    Sub GoListsEachItemOfTheChosenChannel()
        Using f = Start()
            Assert.Equal({"Succses"}, Press(f.Button1))
            ' Go puts each item's title at the top level. Its children come in order: the raw
            ' description, the link and the publish date.
            Assert.Equal({"Ponsel baru dirilis hari ini", "Tablet Android baru", "Laptop hemat energi"}, Texts(f.TreeView1.Nodes))
            Assert.Equal({"<p>Tablet <i>Android</i> dengan layar lebar. Lihat http://example.test/tablet</p>", "http://example.test/tablet", "Sat, 15 Oct 2011 12:30:00 GMT"}, Texts(f.TreeView1.Nodes(1).Nodes))
            f.ComboBox1.SelectedIndex = 1
            ' The new channel's items replace the earlier nodes instead of being added to them.
            Press(f.Button1)
            Assert.Equal({"Timnas menang tipis", "Jadwal liga pekan ini"}, Texts(f.TreeView1.Nodes))
            Assert.Equal("Sat, 15 Oct 2011 11:00:00 GMT", f.TreeView1.Nodes(0).Nodes(2).Text)
        End Using
    End Sub

    <Fact>
    Sub SelectedTextLosesItsTagsAndItsLinkOpensInTheBrowser()
        Dim log As String = Path.GetTempFileName()
        ' The test expects handling a link to write that URL and a line feed into this temp file.
        Environment.SetEnvironmentVariable("IEXPLORE_LOG", log)
        Using f = Start()
            Press(f.Button1)
            f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
            Assert.Equal("Sebuah ponsel baru dirilis. Baca di http://example.test/ponsel", f.RichTextBox1.Text)
            ' OnLinkClicked is protected, so reflection raises LinkClicked as if the user had
            ' clicked the link.
            GetType(RichTextBox).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.RichTextBox1, {New LinkClickedEventArgs("http://example.test/ponsel")})
            ' The write happens outside this thread, so the test polls up to 50 times at 100 ms,
            ' about five seconds.
            For i As Integer = 1 To 50
                If File.ReadAllText(log) <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("http://example.test/ponsel" & vbLf, File.ReadAllText(log))
        End Using
    End Sub

    <Fact>
    Sub SearchWithoutAWordListsTheItemsOfThePickedDay()
        Using f = Start()
            Assert.Equal({"Succses"}, Press(f.Button2))
            ' Without a word, the top level holds each matching item's date. Its children are the
            ' title, description and link.
            Assert.Equal({"Sat, 15 Oct 2011 10:00:00 GMT", "Sat, 15 Oct 2011 12:30:00 GMT"}, Texts(f.TreeView1.Nodes))
            Assert.Equal({"Tablet Android baru", "<p>Tablet <i>Android</i> dengan layar lebar. Lihat http://example.test/tablet</p>", "http://example.test/tablet"}, Texts(f.TreeView1.Nodes(1).Nodes))
            Assert.True(f.TreeView1.Visible)
            f.ComboBox1.SelectedIndex = 3
            f.DateTimePicker1.Value = New Date(2026, 1, 2)
            Press(f.Button2)
            Assert.Equal({"Fri, 02 Jan 2026 10:30:00 GMT"}, Texts(f.TreeView1.Nodes))
        End Using
    End Sub

    <Fact>
    Sub WordSearchShowsTheMatchedItemsOwnParts()
        Using f = Start()
            ' The mixed case checks that matching ignores case. Results go to TreeView2 rather
            ' than TreeView1.
            f.TextBox1.Text = "tAbLeT"
            Assert.Equal({"Succses", "1 "}, Press(f.Button2))
            Assert.True(f.TreeView2.Visible)
            Assert.Equal({"Sat, 15 Oct 2011 12:30:00 GMT"}, Texts(f.TreeView2.Nodes))
            Assert.Equal({"Tablet Android baru", "<p>Tablet <i>Android</i> dengan layar lebar. Lihat http://example.test/tablet</p>", "http://example.test/tablet"}, Texts(f.TreeView2.Nodes(0).Nodes))
            f.TreeView2.SelectedNode = f.TreeView2.Nodes(0).Nodes(1)
            ' The description is shown with its HTML tags removed.
            Assert.Equal("Tablet Android dengan layar lebar. Lihat http://example.test/tablet", f.RichTextBox1.Text)
            f.TextBox1.Text = "laptop"
            Assert.Equal({"Succses", ""}, Press(f.Button2))
            Assert.Empty(f.TreeView2.Nodes)
            f.ComboBox1.SelectedIndex = 2
            f.TextBox1.Text = "batik"
            Assert.Equal({"Succses", "0 "}, Press(f.Button2))
            Assert.Equal({"Batik tulis atau batik cap", "<p>Batik <b>modern</b> makin digemari. http://example.test/batik</p>", "http://example.test/batik"}, Texts(Assert.Single(f.TreeView2.Nodes.Cast(Of TreeNode)).Nodes))
        End Using
    End Sub

    <Fact>
    Sub FeedErrorsAreShownAsAMessage()
        ' The proxy is process-wide, so the original is kept and put back in Finally, leaving
        ' other tests unaffected.
        Dim usual As IWebProxy = WebRequest.DefaultWebProxy
        Using f = Start()
            Press(f.Button1)
            f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
            ' Requests go through the proxy named by TEST_FEEDS_PROXY. Here the Olahraga feed is
            ' expected to fail with a 404 shown in a single box, and both views are expected to be
            ' cleared.
            WebRequest.DefaultWebProxy = New WebProxy(Environment.GetEnvironmentVariable("TEST_FEEDS_PROXY"))
            Try
                f.ComboBox1.SelectedIndex = 1
                Dim shown As List(Of String) = Press(f.Button1)
                Assert.Contains("404", Assert.Single(shown))
                Assert.Empty(f.TreeView1.Nodes)
                Assert.Equal("", f.RichTextBox1.Text)
                f.ComboBox1.SelectedIndex = 0
                shown = Press(f.Button2)
                ' Search shows two boxes. The second must contain this date text with WIB in place
                ' of GMT.
                Assert.Equal(2, shown.Count)
                Assert.Contains("Sat, 15 Oct 2011 10:00:00 WIB", shown(1))
            Finally
                WebRequest.DefaultWebProxy = usual
            End Try
        End Using
    End Sub
End Class
