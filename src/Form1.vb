' Loads an RSS feed picked in ComboBox1 into an XmlDocument and shows its items in tree views,
' either every item or only those published on DateTimePicker1's date, optionally narrowed to
' titles containing the word in TextBox1. Each button calls XMLLoad to pick the URL and clear the
' display, then LoadTree, which loads the feed and either fills TreeView1 itself or hands off to
' searchTree. All of these share the form-level document, navigator, counters and dayItems, so
' searchTree must fill dayItems before descLink reads it. Selecting a tree node shows its text
' without tags in RichTextBox1.
Imports System.Xml
Imports System
Imports System.Diagnostics
Imports System.Xml.XPath
Imports System.Text.RegularExpressions

Public Class Form1
    Dim xUrl As String
    Dim doc As New XmlDocument
    ''' <summary>
    ''' nav is made once; its Select calls use absolute paths from the root, so it reads whatever
    ''' the latest doc.Load brought in.
    ''' </summary>
    Dim nav As XPathNavigator = doc.CreateNavigator
    Dim xIndex As Integer = 0
    Dim iterator As Integer = 0
    ''' <summary>
    ''' Zero-based feed positions, as strings, of the items whose pubDate falls on the picked date;
    ''' set by searchTree and read by descLink.
    ''' </summary>
    Dim dayItems() As String
    ''' <summary>
    ''' Space-separated positions of date-matched items whose title holds the search word.
    ''' </summary>
    Dim xIndexSearch As String = ""

    ''' <summary>
    ''' Only clears the display and sets xUrl; loading happens in LoadTree. Any combo text outside
    ''' the first three cases takes the last URL.
    ''' </summary>
    Sub XMLLoad()
        TreeView1.Nodes.Clear()
        RichTextBox1.Text = ""
        Select Case ComboBox1.Text
            Case "Olahraga"
                xUrl = "http://rss.detik.com/index.php/sport"
            Case "Otomotif"
                xUrl = "http://rss.detik.com/index.php/otomotif"
            Case "LifeStyle"
                xUrl = "http://sindikasi.okezone.com/index.php/lifestyle/RSS2.0"
            Case Else
                xUrl = "http://sindikasi.okezone.com/index.php/techno/RSS2.0"
        End Select
    End Sub
    ''' <summary>
    ''' Load errors pass through the Finally, which restores the cursor, up to the button handler's
    ''' Catch.
    ''' </summary>
    Sub LoadTree(ByVal status As Boolean)
        TreeView2.Visible = False
        TreeView1.Visible = True
        Me.Cursor = Cursors.WaitCursor
        Try
            doc.Load(xUrl)
        Finally
            Me.Cursor = Cursors.Default
        End Try

        If status = True Then
            MsgBox("Succses")
            ' Each title becomes a top-level node; the later passes attach description, link and
            ' pubDate to nodes by position, so this relies on every item having one of each
            ' element.
            Dim titleNode As XPathNodeIterator = nav.Select("/rss/channel/item/title")
            While (titleNode.MoveNext())
                Dim node As XPathNavigator = titleNode.Current
                TreeView1.Nodes.Add(node.Value.Trim())
            End While

            Dim descNode As XPathNodeIterator = nav.Select("/rss/channel/item/description")
            ' Reset so the walk starts again at the first title node, in the same feed order.
            xIndex = 0
            While (descNode.MoveNext())
                Dim node2 As XPathNavigator = descNode.Current
                TreeView1.Nodes.Item(xIndex).Nodes.Add(node2.Value.Trim())
                xIndex = xIndex + 1
            End While

            Dim linkNode As XPathNodeIterator = nav.Select("/rss/channel/item/link")
            xIndex = 0
            While (linkNode.MoveNext())
                Dim node3 As XPathNavigator = linkNode.Current
                TreeView1.Nodes.Item(xIndex).Nodes.Add(node3.Value.Trim())
                xIndex = xIndex + 1
            End While


            Dim pubNode As XPathNodeIterator = nav.Select("/rss/channel/item/pubDate")
            xIndex = 0
            While (pubNode.MoveNext())
                Dim node4 As XPathNavigator = pubNode.Current
                TreeView1.Nodes.Item(xIndex).Nodes.Add(node4.Value.Trim())
                xIndex = xIndex + 1
            End While
        Else
            'pencarian berdasarkan kata
            MsgBox("Succses")
            ' An empty search box gives the date-only listing.
            If TextBox1.TextLength = 0 Then
                searchTree(True)
            Else
                searchTree(False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Top-level nodes here are pubDate texts of items on the picked date; titles, descriptions and
    ''' links are then hung under them by feed position.
    ''' </summary>
    Sub searchTree(ByVal dateOnly As Boolean)
        TreeView2.Visible = False
        TreeView1.Visible = True
        Dim dayList As String = ""
        Dim tanggal As XPathNodeIterator = nav.Select("/rss/channel/item/pubDate")
        iterator = 0
        xIndex = 0
        While (tanggal.MoveNext())
            Dim node As XPathNavigator = tanggal.Current
            ' Both sides go through the long-date format, so time of day is ignored: a 08:00
            ' pubDate matches a picker set to 17:30 on the same day. A pubDate CDate cannot parse
            ' throws to the Button2 handler.
            Dim d As String = FormatDateTime(CDate(node.Value.Trim()), DateFormat.LongDate)
            If d = FormatDateTime(DateTimePicker1.Value, DateFormat.LongDate) Then
                TreeView1.Nodes.Add(node.Value.Trim())
                dayList = dayList & iterator.ToString() & " "
            End If
            iterator = iterator + 1
        End While
        ' For matches at items 1 and 3, dayList is "1 3 " and dayItems is {"1","3",""}. The trailing
        ' empty entry never equals an index.
        dayItems = dayList.Split(" ")
        If dateOnly = True Then
            Dim titleNode As XPathNodeIterator = nav.Select("/rss/channel/item/title")
            iterator = 0
            xIndex = 0
            While (titleNode.MoveNext())
                Dim node As XPathNavigator = titleNode.Current
                ' Matched items and their titles both come in feed order, so the xIndex-th date
                ' node gets its own title.
                For i As Integer = 0 To dayItems.Length - 1
                    If dayItems(i) = iterator.ToString() Then
                        TreeView1.Nodes.Item(xIndex).Nodes.Add(node.Value.Trim())
                        xIndex = xIndex + 1
                    End If
                Next
                iterator = iterator + 1
            End While
            descLink()
        Else
            TreeView2.Visible = True
            TreeView1.Visible = False
            Dim titleNode As XPathNodeIterator = nav.Select("/rss/channel/item/title")
            iterator = 0
            xIndex = 0
            xIndexSearch = ""
            While (titleNode.MoveNext())
                Dim node As XPathNavigator = titleNode.Current
                ' Matches whole space-separated words, ignoring case; a word with punctuation
                ' attached, such as "GOL," against "gol", does not match. Exit For leaves only the
                ' inner word loop.
                Dim kata() As String = node.Value.ToUpper.Split(" ")
                For i As Integer = 0 To dayItems.Length - 1
                    For k As Integer = 0 To kata.Length - 1
                        If kata(k) = TextBox1.Text.ToUpper Then
                            If dayItems(i) = iterator.ToString() Then
                                ' i is the item's place in dayItems, which is also the place of
                                ' its date node.
                                TreeView1.Nodes.Item(i).Nodes.Add(node.Value.Trim())
                                xIndexSearch = xIndexSearch & iterator & " "
                                Exit For
                            End If
                        End If

                    Next
                Next
                iterator = iterator + 1
            End While
            descLink()
            MsgBox(xIndexSearch)
            Dim foundItems() As String = xIndexSearch.Split(" ")
            ' Cleared so each search shows only its own results.
            TreeView2.Nodes.Clear()
            ' foundItems ends with one empty entry, so GetUpperBound(0) equals the number of matches.
            ' Each match's node in TreeView1 is the one of its place in dayItems, read as having title,
            ' description and link children in that order.
            For i As Integer = 0 To foundItems.GetUpperBound(0) - 1
                Dim n As TreeNode = TreeView1.Nodes(Array.IndexOf(dayItems, foundItems(i)))
                TreeView2.Nodes.Add(n.Text)
                TreeView2.Nodes(TreeView2.Nodes.Count - 1).Nodes.Add(n.Nodes(0).Text)
                TreeView2.Nodes(TreeView2.Nodes.Count - 1).Nodes.Add(n.Nodes(1).Text)
                TreeView2.Nodes(TreeView2.Nodes.Count - 1).Nodes.Add(n.Nodes(2).Text)
            Next
        End If
       
    End Sub
    ''' <summary>
    ''' Adds each date-matched item's description, then its link, under its date node, walking
    ''' positions the same way as the titles. After a word search, matched items end with title,
    ''' description, link, while the rest get only description and link.
    ''' </summary>
    Sub descLink()
        Dim descNode As XPathNodeIterator = nav.Select("/rss/channel/item/description")
        iterator = 0
        xIndex = 0
        While (descNode.MoveNext())
            Dim node2 As XPathNavigator = descNode.Current
            For i As Integer = 0 To dayItems.Length - 1
                If dayItems(i) = iterator.ToString() Then
                    TreeView1.Nodes.Item(xIndex).Nodes.Add(node2.Value.Trim())
                    xIndex = xIndex + 1
                End If
            Next
            iterator = iterator + 1
        End While
        Dim linkNode As XPathNodeIterator = nav.Select("/rss/channel/item/link")
        iterator = 0
        xIndex = 0
        While (linkNode.MoveNext())
            Dim node3 As XPathNavigator = linkNode.Current
            For i As Integer = 0 To dayItems.Length - 1
                If dayItems(i) = iterator.ToString() Then
                    TreeView1.Nodes.Item(xIndex).Nodes.Add(node3.Value.Trim())
                    xIndex = xIndex + 1
                End If
            Next
            iterator = iterator + 1
        End While
    End Sub
    
    ''' <summary>
    ''' Lists every item of the chosen feed; any failure is shown as a message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        XMLLoad()
        Try
            LoadTree(True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts on the first entry so XMLLoad has a known choice.
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' The lazy pattern removes each tag on its own, so "<p>Hi</p>" becomes "Hi" rather than
        ' all text between the first "<" and the last ">".
        RichTextBox1.Text = Regex.Replace(TreeView1.SelectedNode.Text, "<.*?>", "")
    End Sub

    Private Sub RichTextBox1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        ' Opens the clicked link in a separate browser process.
        Process.Start("IExplore.exe", e.LinkText)
    End Sub

    ''' <summary>
    ''' Date search, narrowed by TextBox1 when it has text.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        XMLLoad()
        Try
            LoadTree(False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TreeView2_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView2.AfterSelect
        ' Same tag stripping as TreeView1 for search results.
        RichTextBox1.Text = Regex.Replace(TreeView2.SelectedNode.Text, "<.*?>", "")
    End Sub
End Class
