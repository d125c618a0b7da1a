' A self-hosted test program: it runs the news reader's own forms in this process, as the program
' joins them (Form1 through My.Forms), so Application.StartupPath is this folder and source.xml is
' read and written here. Run it with mono under a display (xvfb-run) and MONO_BROWSER_ENGINE=webkit.
Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Xml
Imports mitaria

''' <summary>
''' Every test goes through Run against a fresh fixture and a fresh Form1; a failure is counted and
''' printed instead of stopping the run, and the exit status reports whether any test failed.
''' </summary>
Module Tests
    Private passed, failed As Integer
    ''' <summary>
    ''' Cleared by Run before each test and checked after it.
    ''' </summary>
    Private uncaught As Exception
    ''' <summary>
    ''' Form1 builds its channel tree from source.xml in the startup folder, so Run rewrites this
    ''' file before every test and Doc reads it back.
    ''' </summary>
    Private ReadOnly source As String = Path.Combine(Application.StartupPath, "source.xml")
    Private ReadOnly feeds As String = Path.Combine(Path.GetTempPath(), "mitaria-tests")
    Private ReadOnly feedA As String = Path.Combine(feeds, "a.xml")
    ''' <summary>
    ''' Kept in Uri.AbsoluteUri form, which is the form the tests compare the pane's Url.AbsoluteUri
    ''' against.
    ''' </summary>
    Private ReadOnly page1 As String = New Uri(Path.Combine(feeds, "p1.html")).AbsoluteUri
    Private ReadOnly page2 As String = New Uri(Path.Combine(feeds, "p2.html")).AbsoluteUri

    Sub Main(ByVal args As String())
        ' Run never rewrites these two pages; PaneBar overwrites p2.html, so tests that run after
        ' it see the changed page two.
        Directory.CreateDirectory(feeds)
        File.WriteAllText(Path.Combine(feeds, "p1.html"), "<html><body><h1>Page one</h1></body></html>")
        File.WriteAllText(Path.Combine(feeds, "p2.html"), "<html><body><h1>Page two</h1></body></html>")
        ' A dialog that no test answers is closed after five seconds, so that the test fails, not hangs.
        Dim opened As New Dictionary(Of Form, Date)
        ' A Windows Forms timer ticks only while messages are pumped, and that includes a modal
        ' dialog's nested loop, so it can close a dialog that blocks the test.
        Dim watchdog As New Timer With {.Interval = 500, .Enabled = True}
        AddHandler watchdog.Tick,
            Sub()
                ' A dialog is stamped on the first tick that sees it and closed on the first tick
                ' more than five seconds later, so it closes between 5 and about 5.5 seconds after
                ' it appears.
                For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                    If Not opened.ContainsKey(d) Then opened(d) = Date.Now
                    If Date.Now > opened(d).AddSeconds(5) Then
                        Console.WriteLine("closing an unanswered dialog: " & d.Text)
                        d.Close()
                    End If
                Next
            End Sub
        ' An exception that a handler throws inside a dialog's message loop is only reported, so it is kept for the test under way.
        AddHandler Application.ThreadException, Sub(s, e) uncaught = e.Exception
        ' Any argument makes this the child process that Closing starts with "exit", and that
        ' process only runs ExitChoice.
        If args.Length > 0 Then
            ExitChoice()
            Return
        End If
        Run("start shows the channel tree, the tray icon and the ad banner", AddressOf StartTree)
        Run("reading a channel fills the list and the summary page", AddressOf ReadChannel)
        Run("a feed that can't be read gives the error message", AddressOf ReadBadFeed)
        Run("a feed with an xml-stylesheet opens in the pane", AddressOf ReadStyledFeed)
        Run("an item without date, link or summary, and a feed that isn't RSS", AddressOf ReadSparseFeed)
        Run("an article opens in the pane, or in a browser window on double-click", AddressOf OpenArticle)
        Run("subscribing refuses empty fields and saves with the next sid", AddressOf Subscribe)
        Run("a new group is saved with the next tid", AddressOf AddGroup)
        Run("channels and groups are deleted after confirmation", AddressOf Delete)
        Run("channels and groups are renamed", AddressOf Rename)
        Run("both refresh paths read the channel's feed again", AddressOf Refresh)
        Run("address box, back, forward, home, refresh, stop and window.close()", AddressOf PaneBar)
        Run("the mini browser opens from the toolbar and the tray menu", AddressOf MiniBrowser)
        Run("the About box and the help pages", AddressOf Help)
        Run("ie设置 runs rundll32 with Form1's arguments", AddressOf IeSettings)
        Run("the tray icon hides and shows the window", AddressOf Tray)
        Run("the close prompt hides to the tray, cancels, or exits", AddressOf Closing)
        Run("status bar hints", AddressOf Hints)
        Console.WriteLine(passed & " passed, " & failed & " failed")
        ' _exit skips managed shutdown, so buffered output would be lost without this flush.
        Console.Out.Flush()
        ' Ends at once: Mono runs the finalizers of undisposed WinForms objects at exit, and some of them throw.
        _exit(If(failed = 0, 0, 1))
    End Sub

    ''' <summary>
    ''' Bound to glibc's libc.so.6, so the run ends this way only where that library exists.
    ''' </summary>
    Private Declare Sub _exit Lib "libc.so.6" (ByVal status As Integer)

    Private Sub Run(ByVal name As String, ByVal test As Action)
        ' The fixture every test starts from: feedA holds two items, and source.xml has group 001
        ' (新闻) with channel 001 (测试) pointing at feedA, plus an empty group 002 (空组). The tests'
        ' expected ids and indexes follow from it.
        Feed(feedA, "测试频道", "第一条新闻", "第二条新闻")
        File.WriteAllText(source, "<dhrss><team tid=""001""><title>新闻</title><source sid=""001""><name>测试</name><url>" &
                          feedA & "</url></source></team><team tid=""002""><title>空组</title></team></dhrss>")
        Try
            uncaught = Nothing
            test()
            ' The swallowed exception becomes the inner one, so its stack trace shows in the FAIL
            ' line.
            If uncaught IsNot Nothing Then Throw New Exception("an exception in an event handler", uncaught)
            passed += 1
            Console.WriteLine("PASS " & name)
        Catch ex As Exception
            failed += 1
            Console.WriteLine("FAIL " & name & ": " & ex.ToString())
        Finally
            ' Disposing every open form, Form1 included, makes My.Forms create a new Form1 on the
            ' next Start, so no window state carries from one test to the next.
            For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                f.Dispose()
            Next
        End Try
    End Sub

    ' Writes an RSS 2.0 feed whose items link to p1.html, p2.html, ...
    Private Sub Feed(ByVal file As String, ByVal title As String, ByVal ParamArray items As String())
        ' A title containing 样式 adds an xml-stylesheet instruction; ReadStyledFeed relies on it.
        Dim x = "<?xml version=""1.0"" encoding=""utf-8""?>" & If(title.Contains("样式"), "<?xml-stylesheet type=""text/xsl"" href=""rss.xsl""?>", "") &
            "<rss version=""2.0""><channel><title>" & title & "</title>"
        For i = 0 To items.Length - 1
            ' Item i links to p(i+1).html, so item 0 goes to page one. Its description is the
            ' entity-escaped <b>摘要i</b>. Only item 0 gets a parseable pubDate, and the rest get
            ' 不是日期.
            x &= "<item><title>" & items(i) & "</title><link>" & New Uri(Path.Combine(feeds, "p" & (i + 1) & ".html")).AbsoluteUri &
                "</link><description>&lt;b&gt;摘要" & i & "&lt;/b&gt;</description><pubDate>" & If(i = 0, "Tue, 15 Dec 2026 08:30:00 +0800", "不是日期") & "</pubDate></item>"
        Next
        ' The parameter named file hides System.IO.File, hence the qualified IO.File.
        IO.File.WriteAllText(file, x & "</channel></rss>")
    End Sub

    Private Sub Check(ByVal ok As Boolean, ByVal what As String)
        If Not ok Then Throw New Exception("expected: " & what)
    End Sub

    ''' <summary>
    ''' Returns quietly on timeout; the Check that follows is what reports the failure.
    ''' </summary>
    Private Sub Pump(ByVal until As Func(Of Boolean), Optional ByVal seconds As Integer = 15)
        Dim limit = Date.Now.AddSeconds(seconds)
        ' DoEvents lets queued handlers, timer ticks and the engine's BeginInvoke completions run,
        ' and the short sleep keeps the loop from spinning.
        Do Until until() OrElse Date.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' Calls a control's protected On... method, as the user's mouse or keyboard would.
    Private Sub Fire(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        Dim t = target.GetType()
        Dim m As MethodInfo = Nothing
        ' Walks from the runtime type towards Object with DeclaredOnly and takes the first class
        ' that declares the method, so protected members of base classes are reached. A name that
        ' no class declares leaves t as Nothing and ends in a NullReferenceException.
        Do While m Is Nothing
            m = t.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            t = t.BaseType
        Loop
        m.Invoke(target, New Object() {e})
    End Sub

    ' The context menu's items act on mouse-down.
    Private Sub Press(ByVal item As ToolStripItem)
        ' Left button, one click at (1, 1), no wheel delta.
        Fire(item, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    Private Function Start() As Form1
        ' The My.Forms default instance is used because the program's own forms, such as downto,
        ' reach Form1 through it; a separately created Form1 would not be the one they act on.
        Dim f = mitaria.My.MyProject.Forms.Form1
        f.Show()
        ' Returns once the pane's first document exists, or after 15 seconds.
        Pump(Function() f.WebBrowser1.Document IsNot Nothing)
        Return f
    End Function

    Private Sub ClickNode(ByVal f As Form1, ByVal node As TreeNode)
        Dim r = node.Bounds
        ' Aims two pixels inside the node's left edge, at its vertical middle: for Bounds X=20,
        ' Y=16, Height=16 the point is (22, 24).
        Fire(f.TreeView1, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, r.X + 2, r.Y + r.Height \ 2))
        Pump(Function() f.WebBrowser1.Document IsNot Nothing)
    End Sub

    Private Function Doc() As XmlDocument
        ' Loads a new XmlDocument on each call, so a check sees what was last saved to disk.
        Doc = New XmlDocument()
        Doc.Load(source)
    End Function

    ' Runs trigger while the dialogs that it opens are answered in turn: each step waits for an
    ' open modal form of the named type, then acts on it. Returns each dialog's caption and text.
    Private Function Dialogs(ByVal trigger As Action, ByVal ParamArray steps As Tuple(Of String, Action(Of Form))()) As List(Of String)
        Dim seen As New List(Of String)
        ' k is the index of the next step to answer, and it only grows.
        Dim k = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                If k >= steps.Length Then Return
                For Each d In Application.OpenForms.Cast(Of Form)().ToList()
                    If d.Modal AndAlso d.Visible AndAlso d.GetType().Name = steps(k).Item1 Then
                        ' The private field msgbox_text is read by reflection; a form without it
                        ' records an empty text, giving an entry like "caption|".
                        Dim text = d.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                        seen.Add(d.Text & "|" & If(text Is Nothing, "", CStr(text.GetValue(d))))
                        Dim act = steps(k).Item2
                        ' k moves on before the action runs, so a later tick can't match the same
                        ' dialog again while the queued action waits.
                        k += 1
                        ' BeginInvoke lets this tick return first. Otherwise an action that opens
                        ' the next dialog would sit in that dialog's modal loop with this handler
                        ' still on the stack.
                        d.BeginInvoke(New MethodInvoker(Sub() act(d)))
                        ' At most one dialog is answered per tick.
                        Exit For
                    End If
                Next
            End Sub
        t.Start()
        Try
            trigger()
            ' trigger may block in a dialog's modal loop, where the timer keeps answering. When it
            ' returns, up to five more seconds are pumped for any steps still due.
            Pump(Function() k >= steps.Length, 5)
        Finally
            ' Stopped even when trigger throws, so this timer can't answer the dialogs of later
            ' tests.
            t.Stop()
        End Try
        ' The failure names the first dialog type that never appeared.
        Check(k = steps.Length, "dialog " & If(k < steps.Length, steps(k).Item1, "") & " to open")
        Return seen
    End Function

    Private Function Answer(ByVal name As String, ByVal act As Action(Of Form)) As Tuple(Of String, Action(Of Form))
        Return Tuple.Create(name, act)
    End Function

    Private Function Reply(ByVal result As DialogResult) As Tuple(Of String, Action(Of Form))
        ' Setting DialogResult on a modal form closes it with that result.
        Return Answer("MessageBoxForm", Sub(d) d.DialogResult = result)
    End Function

    ' Answers VB's InputBox, a plain Form with a TextBox and an OK button.
    Private Function Input(ByVal text As String) As Tuple(Of String, Action(Of Form))
        Return Answer("Form", Sub(d)
                                  ' Fills the first TextBox and clicks the button whose
                                  ' DialogResult is OK.
                                  d.Controls.OfType(Of TextBox)().First().Text = text
                                  d.Controls.OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
                              End Sub)
    End Function

    Private Sub StartTree()
        Dim f = Start()
        Check(f.TreeView1.Nodes.Count = 2, "two groups, read once")
        Dim group = f.TreeView1.Nodes(0)
        Check(group.Text = "新闻" AndAlso group.ImageIndex = 1 AndAlso CStr(group.Tag) = "001" AndAlso group.IsExpanded, "the group as an expanded folder")
        Dim channel = group.Nodes(0)
        Check(channel.Text = "测试" AndAlso channel.ToolTipText = feedA AndAlso CStr(channel.Tag) = "001", "the channel with its URL and sid")
        Check(f.NotifyIcon1.Visible AndAlso f.PictureBox2.Image Is Nothing, "the tray icon and a blank ad banner")
        Check(f.WebBrowser1.Url.ToString() = "about:blank", "the reading pane at about:blank")
    End Sub

    Private Sub ReadChannel()
        Dim f = Start()
        ClickNode(f, f.TreeView1.Nodes(0).Nodes(0))
        Check(f.ListView1.Items.Count = 2, "two articles")
        Dim first = f.ListView1.Items(0)
        ' Only the first item has a parseable pubDate, and its reformatted text is compared here.
        Check(first.Text = "第一条新闻" AndAlso first.SubItems(1).Text = "2026年12月15日星期二08:30:00" AndAlso first.SubItems(2).Text = page1, "title, date and link")
        Check(f.ListView1.Items(1).SubItems(1).Text = "不是日期", "an unreadable date kept as it is")
        Dim body = Net.WebUtility.HtmlDecode(f.WebBrowser1.Document.Body.InnerHtml)
        ' The raw InnerHtml must hold no <b> tag, while its decoded form holds <b>摘要1</b>. This
        ' means the summary's markup reaches the page escaped and shows as text instead of
        ' rendering.
        Check(body.Contains("<h2 align=center>测试频道</h2>") AndAlso body.Contains("第二条新闻") AndAlso body.Contains("<b>摘要1</b>") AndAlso Not f.WebBrowser1.Document.Body.InnerHtml.Contains("<b>"), "the summary page, its markup shown as text")
        Check(f.Enabled AndAlso Not Application.OpenForms.OfType(Of download)().Any(), "the window enabled and the notice gone")
    End Sub

    Private Sub ReadBadFeed()
        Dim f = Start()
        ' An unterminated document, so the feed can't be parsed.
        File.WriteAllText(feedA, "<rss><channel>")
        Dim notice = False
        Dim seen = Dialogs(Sub() ClickNode(f, f.TreeView1.Nodes(0).Nodes(0)),
            Answer("MessageBoxForm", Sub(d)
                                         ' Sampled while the message box is open, which shows the
                                         ' download notice is still on screen beneath it.
                                         notice = Application.OpenForms.OfType(Of download)().Any(Function(x) x.Visible)
                                         d.DialogResult = DialogResult.OK
                                     End Sub))
        Check(seen(0).StartsWith("出错了!|不好意思") AndAlso notice, "the error message over the loading notice")
        Check(f.Enabled AndAlso Not Application.OpenForms.OfType(Of download)().Any() AndAlso f.ListView1.Items.Count = 0, "the window enabled again")
    End Sub

    Private Sub ReadStyledFeed()
        Feed(feedA, "样式频道", "一")
        Dim f = Start()
        ClickNode(f, f.TreeView1.Nodes(0).Nodes(0))
        ' The pane reaches the feed's own address only when that load finishes, so the test waits
        ' for it.
        Pump(Function() f.WebBrowser1.Url.AbsoluteUri = New Uri(feedA).AbsoluteUri)
        Check(f.WebBrowser1.Url.AbsoluteUri = New Uri(feedA).AbsoluteUri AndAlso f.ListView1.Items.Count = 1, "the feed itself in the pane")
        Check(f.WebBrowser1.Document.Body.InnerHtml.Contains("样式频道") AndAlso Not f.WebBrowser1.Document.Body.InnerHtml.Contains("<h2"), "no summary page")
    End Sub

    Private Sub ReadSparseFeed()
        ' An item with only a title, in a channel with no link or description.
        File.WriteAllText(feedA, "<rss><channel><title>稀疏</title><item><title>无日期</title></item></channel></rss>")
        Dim f = Start()
        ClickNode(f, f.TreeView1.Nodes(0).Nodes(0))
        Check(f.ListView1.Items.Count = 1 AndAlso f.ListView1.Items(0).SubItems(1).Text = "", "the item listed without a date")
        ' An Atom root instead of rss: no dialog is answered here, and the list must end up empty
        ' with the window enabled again.
        File.WriteAllText(feedA, "<feed><title>Atom</title></feed>")
        ClickNode(f, f.TreeView1.Nodes(0).Nodes(0))
        Check(f.Enabled AndAlso Not Application.OpenForms.OfType(Of download)().Any() AndAlso f.ListView1.Items.Count = 0, "the window usable again")
    End Sub

    Private Sub OpenArticle()
        Dim f = Start()
        ClickNode(f, f.TreeView1.Nodes(0).Nodes(0))
        Dim item = f.ListView1.Items(0)
        ' Selected first, because the synthetic click below selects nothing by itself.
        item.Selected = True
        Dim r = f.ListView1.GetItemRect(0)
        ' Two pixels inside the first item's rectangle.
        Fire(f.ListView1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0))
        Pump(Function() f.WebBrowser1.Url.AbsoluteUri = page1)
        Check(f.WebBrowser1.Document.Body.InnerHtml.Contains("Page one"), "the article in the pane")
        Check(f.addressBox.Text = page1 AndAlso f.StatusLabel1.Text = page1 AndAlso Not f.ProgressBar1.Visible, "address, status and progress follow")
        r = f.ListView1.GetItemRect(1)
        ' A double-click on the second item should open page two in a separate browser form.
        Fire(f.ListView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, r.X + 2, r.Y + 2, 0))
        Dim w = Application.OpenForms.OfType(Of browser)().FirstOrDefault()
        Check(w IsNot Nothing, "a browser window")
        Pump(Function() w.WebBrowser1.Url IsNot Nothing AndAlso w.WebBrowser1.Url.AbsoluteUri = page2)
        Check(w.WebBrowser1.Document.Body.InnerHtml.Contains("Page two"), "the article in the browser window")
    End Sub

    Private Sub Subscribe()
        Dim feedB = Path.Combine(feeds, "b.xml")
        Feed(feedB, "乙频道", "b1")
        Dim f = Start()
        ' Answers in order: OK on the empty form, Yes to the empty-field message, a missing file
        ' with title fetching on, OK to the fetch error, then feedB with title fetching into the
        ' second group.
        Dim seen = Dialogs(Sub() f.ToolStripButton4.PerformClick(),
            Answer("subcribe", Sub(d) CType(d, subcribe).Button1.PerformClick()),
            Reply(DialogResult.Yes),
            Answer("subcribe", Sub(d)
                                   Dim s = CType(d, subcribe)
                                   s.urlbox.Text = Path.Combine(feeds, "none.xml")
                                   s.CheckBox1.Checked = True
                                   s.Button1.PerformClick()
                               End Sub),
            Reply(DialogResult.OK),
            Answer("subcribe", Sub(d)
                                   Dim s = CType(d, subcribe)
                                   s.urlbox.Text = feedB
                                   s.CheckBox1.Checked = True
                                   s.ComboBox1.SelectedIndex = 1
                                   s.Button1.PerformClick()
                               End Sub))
        ' seen(0) and seen(2) are the subscribe form itself, so the two messages sit at indexes 1
        ' and 3.
        Check(seen(1).EndsWith("|名称网址为空，请重新输入。") AndAlso seen(3).StartsWith("出错了!|获取源标题失败"), "the empty fields named; the dialog kept open when the title can't be fetched")
        ' sid numbering is per group: the empty group 002 gets 001 here, while group 001, which
        ' already holds 001, gives 002 below.
        Dim added = Doc().SelectSingleNode("/dhrss/team[@tid='002']/source")
        Check(added IsNot Nothing AndAlso added.Attributes("sid").Value = "001" AndAlso added("name").InnerText = "乙频道" AndAlso added("url").InnerText = feedB, "the channel saved with its fetched title")
        Check(f.TreeView1.Nodes(1).Nodes(0).Text = "乙频道", "the tree reloaded")
        ' With title fetching off, the typed name is saved as it is.
        Dialogs(Sub() f.addrssItem.PerformClick(),
            Answer("subcribe", Sub(d)
                                   Dim s = CType(d, subcribe)
                                   s.CheckBox1.Checked = False
                                   s.namebox.Text = "手动"
                                   s.urlbox.Text = feedB
                                   s.ComboBox1.SelectedIndex = 0
                                   s.Button1.PerformClick()
                               End Sub))
        Check(Doc().SelectSingleNode("/dhrss/team[@tid='001']/source[@sid='002']/name").InnerText = "手动", "the next sid")
    End Sub

    Private Sub AddGroup()
        Dim f = Start()
        Dialogs(Sub() f.addteamItem.PerformClick(), Input("财经"))
        Check(Doc().SelectSingleNode("/dhrss/team[@tid='003']/title").InnerText = "财经", "the group saved as tid 003")
        Check(f.TreeView1.Nodes.Count = 3 AndAlso f.TreeView1.Nodes(2).Text = "财经", "the tree reloaded")
    End Sub

    Private Sub Delete()
        Dim f = Start()
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
        Dialogs(Sub() Press(f.delItem), Reply(DialogResult.No))
        ' A No answer must leave source.xml untouched.
        Check(Doc().SelectNodes("//source").Count = 1, "nothing deleted on No")
        Dialogs(Sub() Press(f.delItem), Reply(DialogResult.Yes))
        Check(Doc().SelectNodes("//source").Count = 0 AndAlso f.TreeView1.Nodes(0).Nodes.Count = 0, "the channel deleted")
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(1)
        ' Deletes the empty group 002, which sits at index 1.
        Dialogs(Sub() Press(f.delItem), Reply(DialogResult.Yes))
        Check(Doc().SelectNodes("/dhrss/team").Count = 1 AndAlso f.TreeView1.Nodes.Count = 1, "the group deleted")
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
        ' Deletes group 001, which no longer has channels, leaving no group at all.
        Dialogs(Sub() Press(f.delItem), Reply(DialogResult.Yes))
        Check(f.TreeView1.Nodes.Count = 0, "the last group deleted")
        ' The subscribe form must still open, and cancel, when there is no group to choose.
        Dialogs(Sub() f.ToolStripButton4.PerformClick(), Answer("subcribe", Sub(d) CType(d, subcribe).Button2.PerformClick()))
        Dialogs(Sub() f.addteamItem.PerformClick(), Input("新组"))
        ' With every group gone, tid numbering starts again at 001.
        Check(Doc().SelectSingleNode("/dhrss/team[@tid='001']/title").InnerText = "新组" AndAlso f.TreeView1.Nodes.Count = 1, "a group added again as tid 001")
    End Sub

    Private Sub Rename()
        Dim f = Start()
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
        ' The & here and the < below check that names are escaped in the XML and shown unescaped
        ' in the tree.
        Dialogs(Sub() Press(f.renameItem), Input("新&名字"))
        Check(Doc().SelectSingleNode("//source/name").InnerText = "新&名字" AndAlso f.TreeView1.Nodes(0).Nodes(0).Text = "新&名字", "the channel renamed")
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(1)
        Dialogs(Sub() Press(f.renameItem), Input("<新组>"))
        Check(Doc().SelectSingleNode("/dhrss/team[@tid='002']/title").InnerText = "<新组>" AndAlso f.TreeView1.Nodes(1).Text = "<新组>", "the group renamed")
    End Sub

    Private Sub Refresh()
        Dim f = Start()
        Dim channel = f.TreeView1.Nodes(0).Nodes(0)
        ClickNode(f, channel)
        ' Checked right after the click, so the refresh is expected to reread the feed before it
        ' returns.
        Feed(feedA, "测试频道", "一", "二", "三")
        f.ToolStripButton3.PerformClick()
        Check(f.ListView1.Items.Count = 3 AndAlso f.ListView1.Items(2).Text = "三", "the toolbar refresh reads the feed again")
        Feed(feedA, "测试频道", "唯一")
        f.TreeView1.SelectedNode = channel
        Press(f.刷新ToolStripMenuItem)
        Check(f.ListView1.Items.Count = 1 AndAlso f.ListView1.Items(0).Text = "唯一", "the context menu refresh reads it again")
    End Sub

    Private Sub PaneBar()
        Dim f = Start()
        Dim web = f.WebBrowser1
        f.addressBox.Text = page1
        ' Enter in the address box navigates; ToolStripButton10 does the same below.
        Fire(f.addressBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Pump(Function() web.Url.AbsoluteUri = page1)
        f.addressBox.Text = page2
        f.ToolStripButton10.PerformClick()
        Pump(Function() web.Url.AbsoluteUri = page2)
        ' Two loads give a two-entry history, so back is on and forward is off.
        Check(f.backButton.Enabled AndAlso Not f.forwardButton.Enabled, "back enabled after two loads")
        f.backButton.PerformClick()
        Pump(Function() web.Url.AbsoluteUri = page1)
        Check(web.Document.Body.InnerHtml.Contains("Page one") AndAlso f.forwardButton.Enabled, "back loads the page before")
        f.forwardButton.PerformClick()
        Pump(Function() web.Url.AbsoluteUri = page2)
        Check(Not f.forwardButton.Enabled, "forward loads the page after")
        ' Raised directly with a progress of -1, which the handler must turn into a bar value of
        ' 0.
        Fire(web, "OnProgressChanged", New WebBrowserProgressChangedEventArgs(-1, 100))
        Check(f.ProgressBar1.Value = 0, "a finished load's progress of -1 taken")
        ' Page two is changed on disk so that only a real refetch can show it. The engine's Reload
        ' refetches unless it is called while the control is being enabled or shown.
        File.WriteAllText(Path.Combine(feeds, "p2.html"), "<html><body>changed</body></html>")
        f.refreshButton.PerformClick()
        Pump(Function() web.Document IsNot Nothing AndAlso web.Document.Body.InnerHtml.Contains("changed"))
        Check(web.Document.Body.InnerHtml.Contains("changed"), "refresh fetches the page again")
        ' The load starts and is stopped at once. Stop clears the engine's pending number, so
        ' Finish ignores the fetch that completes later and the pane keeps page two.
        web.Navigate(page1)
        f.stopButton.PerformClick()
        ' Pumps a full second with no exit condition, giving the dropped fetch time to complete.
        Pump(Function() False, 1)
        Check(web.Url.AbsoluteUri = page2 AndAlso web.Document IsNot Nothing, "stop drops the load under way")
        f.homeButton.PerformClick()
        Pump(Function() web.Url.ToString() = "about:blank")
        Check(web.Url.ToString() = "about:blank", "home")
        ' Answered Yes; the prompt's text must mention the window being closed.
        Dim seen = Dialogs(Sub() web.Navigate("javascript:window.close()"), Reply(DialogResult.Yes))
        Check(seen(0).Contains("正在试图关闭窗口"), "window.close() asks first")
    End Sub

    Private Sub MiniBrowser()
        Dim f = Start()
        ' The toolbar button and the tray menu item each open a new window, giving two.
        f.ToolStripButton2.PerformClick()
        f.ToolStripMenuItem1.PerformClick()
        Dim windows = Application.OpenForms.OfType(Of browser)().ToList()
        Check(windows.Count = 2 AndAlso windows.All(Function(w) w.Visible AndAlso w.Text = "miniDB轻量浏览器"), "two mini browser windows")
    End Sub

    Private Sub Help()
        Dim f = Start()
        Dim info = mitaria.My.MyProject.Application.Info
        Dim seen = Dialogs(Sub() f.关于mitariaToolStripMenuItem.PerformClick(),
            Answer("AboutBox1", Sub(d)
                                    Dim a = CType(d, AboutBox1)
                                    Check(a.LabelProductName.Text = info.Title AndAlso a.LabelVersion.Text.Contains(info.Version.ToString()) AndAlso a.TextBoxDescription.Text = info.Description, "the assembly's values")
                                    a.OKButton.PerformClick()
                                End Sub))
        Check(seen(0).StartsWith("关于 " & info.Title) AndAlso Not Application.OpenForms.OfType(Of AboutBox1)().Any(Function(a) a.Visible), "the About box closed by OK")
        f.关于RSSToolStripMenuItem.PerformClick()
        Dim w = Application.OpenForms.OfType(Of browser)().First()
        ' The engine sets Url only when the fetch ends, and this fetch goes over the network,
        ' hence the 60-second limit.
        Pump(Function() w.WebBrowser1.Url.ToString() = "http://cyber.law.harvard.edu/rss/rss.html", 60)
        Check(w.WebBrowser1.Url.ToString() = "http://cyber.law.harvard.edu/rss/rss.html", "the RSS 2.0 page in a browser window")
    End Sub

    Private Sub IeSettings()
        ' The rundll32 built under stubs is found relative to this test's build folder and put
        ' first on PATH (':'-separated on Unix), so Form1 starts it.
        Dim stand = Path.GetFullPath(Path.Combine(Application.StartupPath, "../../../../stubs/rundll32/bin/Debug/net48"))
        Environment.SetEnvironmentVariable("PATH", stand & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim f = Start()
        f.Ie设置ToolStripMenuItem.PerformClick()
        Dim line As String = Nothing
        Dim id = 0
        Pump(Function()
                 ' Scans the numeric /proc entries. cmdline separates arguments with NUL
                 ' characters, which are replaced here by spaces, and a process that vanishes
                 ' mid-scan throws and is skipped.
                 For Each p In Directory.GetDirectories("/proc").Where(Function(d) Char.IsDigit(Path.GetFileName(d)(0)))
                     Try
                         line = File.ReadAllText(p & "/cmdline").Replace(ChrW(0), " ")
                         If line.Contains("rundll32.exe") Then
                             id = CInt(Path.GetFileName(p))
                             Return True
                         End If
                     Catch
                     End Try
                 Next
                 Return False
             End Function)
        Check(id <> 0 AndAlso line.Contains("shell32.dll,Control_RunDLL inetcpl.cpl,,0"), "the stand-in started with Form1's arguments")
        ' The started program waits in a message box, so it is killed here.
        Process.GetProcessById(id).Kill()
        Check(f.Visible AndAlso f.Enabled, "the program carries on")
    End Sub

    Private Sub Tray()
        Dim f = Start()
        ' Two clicks at (0, 0).
        Dim click = New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)
        ' The first double-click hides the window and the second shows it again.
        Fire(f.NotifyIcon1, "OnMouseDoubleClick", click)
        Check(Not f.Visible, "double-click hides the window")
        Fire(f.NotifyIcon1, "OnMouseDoubleClick", click)
        Check(f.Visible, "double-click shows it again")
        f.Visible = False
        f.打开新闻阅读器ToolStripMenuItem.PerformClick()
        Check(f.Visible, "the tray menu opens it")
    End Sub

    Private Sub Closing()
        Dim f = Start()
        Dialogs(Sub() f.Close(), Answer("downto", Sub(d)
                                                      ' Checked inside the answer while the prompt is
                                                      ' still open, and it holds only when the downto
                                                      ' setting is True.
                                                      Check(CType(d, downto).RadioButton1.Checked, "the tray preselected from the settings")
                                                      CType(d, downto).Button2.PerformClick()
                                                  End Sub))
        Check(f.Visible AndAlso Not f.IsDisposed, "Cancel leaves the window open")
        Dialogs(Sub() f.Close(), Answer("downto", Sub(d) CType(d, downto).Button1.PerformClick()))
        Check(Not f.Visible AndAlso Not f.IsDisposed AndAlso f.NotifyIcon1.Visible, "the tray choice hides the window")
        ' Reruns this assembly under mono with the argument exit, which makes Main run ExitChoice
        ' alone.
        Dim child = Process.Start(New ProcessStartInfo("mono", """" & Assembly.GetEntryAssembly().Location & """ exit") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        ' Both pipes are read to the end before waiting, so the child can't block on a full pipe.
        Dim said = child.StandardOutput.ReadToEnd()
        child.StandardError.ReadToEnd()
        child.WaitForExit()
        ' Passing needs "exit chosen" without "still running", meaning the child ended inside the
        ' prompt's OK handler before its three-second pump ran out.
        Check(said.Contains("exit chosen") AndAlso Not said.Contains("still running"), "the exit choice ends the program: " & said)
    End Sub

    ' Run in a child process: choosing exit in the close prompt must end it.
    Private Sub ExitChoice()
        ' Only one empty group, so the child's Form1 starts with no channel.
        File.WriteAllText(source, "<dhrss><team tid=""001""><title>新闻</title></team></dhrss>")
        Dim f = Start()
        Dialogs(Sub() f.Close(), Answer("downto", Sub(d)
                                                      CType(d, downto).RadioButton2.Checked = True
                                                      ' Printed before clicking, because the click ends
                                                      ' the process through End.
                                                      Console.WriteLine("exit chosen")
                                                      CType(d, downto).Button1.PerformClick()
                                                  End Sub))
        ' Reached only if End did not end the process.
        Pump(Function() False, 3)
        Console.WriteLine("still running")
    End Sub

    Private Sub Hints()
        Dim f = Start()
        ' Hovering the subscribe button shows its hint, and leaving it clears the hint.
        Fire(f.ToolStripButton4, "OnMouseHover", EventArgs.Empty)
        Check(f.StatusLabel1.Text = "订阅rss源", "the subscribe hint")
        Fire(f.ToolStripButton4, "OnMouseLeave", EventArgs.Empty)
        Check(f.StatusLabel1.Text = "", "the hint cleared")
        Dim channel = f.TreeView1.Nodes(0).Nodes(0)
        ' Hovering a channel node shows its feed URL.
        Fire(f.TreeView1, "OnNodeMouseHover", New TreeNodeMouseHoverEventArgs(channel))
        Check(f.StatusLabel1.Text = feedA, "the channel's URL")
    End Sub
End Module
