Imports System.IO
Imports System.Xml
Imports SHDocVw
Imports System.Management
Public Class Form1
    Public Sub New()
        InitializeComponent()
        ' The Load handler is attached here in code rather than with a Handles clause; Form1_Load
        ' depends on the controls already built by InitializeComponent.
        AddHandler Me.Load, AddressOf Form1_Load
    End Sub

    ''' <summary>
    ''' Startup order: build the feed tree from source.xml, expand it, fetch the advertisement, then
    ''' hook the ActiveX browser events. A failure in readsource or getad outside their own Try
    ''' blocks would stop the later steps.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        readsource()
        TreeView1.ExpandAll()
        getad()
        Try
            ' The ActiveX events give popup, script-close, status-text and download notifications.
            ' If the cast or any AddHandler throws, the empty Catch leaves the remaining events
            ' unhooked without telling the user.
            Dim axweb As SHDocVw.WebBrowser = WebBrowser1.ActiveXInstance
            AddHandler axweb.NewWindow2, AddressOf newwindow2
            AddHandler axweb.WindowClosing, AddressOf windowclosing
            AddHandler axweb.StatusTextChange, AddressOf statustextchange
            AddHandler axweb.DownloadBegin, AddressOf DownloadBegin
            AddHandler axweb.DownloadComplete, AddressOf DownloadComplete
        Catch
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        browser.Show()
    End Sub


    ''' <summary>
    ''' Set to True by DownloadBegin and back to False by DownloadComplete, so it is True only while
    ''' the embedded browser reports a download in progress.
    ''' </summary>
    Private _popmon As Boolean '是否弹出窗口
    ''' <summary>
    ''' Time of the last middle-click that opened a link in a new window. It starts at Date's
    ''' default value, so the first middle-click always passes the elapsed-time check.
    ''' </summary>
    Private lastmiddleclick As Date
    '定义win返回的值为整数。
    '设置窗体的置顶
    Public Const SWP_NOMOVE = &H2
    ''' <summary>
    ''' The SWP_ and HWND_ constants are the flag and insert-after values that the Win32
    ''' SetWindowPos function declared below accepts. HWND_TOPMOST (-1) and HWND_NOTOPMOST (-2) set
    ''' or clear always-on-top.
    ''' </summary>
    Public Const SWP_NOSIZE = &H1
    Public Const HWND_BOTTOM = &H1
    Public Const HWND_BROADCAST = &HFFFFL
    Public Const HWND_DESKTOP = &H0
    Public Const HWND_NOTOPMOST = -2
    Public Const HWND_TOPMOST = -1
    ''' <summary>
    ''' The close menu item sets this to 1 so FormClosing lets the form really close instead of
    ''' hiding it to the tray.
    ''' </summary>
    Public closestate As Integer
    ''' <summary>
    ''' Win32 import. Passing -1 for both min and max asks Windows to trim the process working set;
    ''' the parameterless SetProcessWorkingSetSize overload below makes that call.
    ''' </summary>
    Private Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" ( _
   ByVal procHandle As IntPtr, ByVal min As Integer, ByVal max As Integer) _
   As Boolean

      ''' <summary>
      ''' Three outcomes. If tipdownto is set, the downto dialog is shown and the close is
      ''' cancelled. Otherwise, with downto on, the form hides and trims memory unless closestate is
      ''' 1. With downto off, the tray icon is disposed and End terminates the process.
      ''' </summary>
      Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If My.Settings.tipdownto = False Then
            If My.Settings.downto = True Then
                ' closestate = 1 means the close came from the tray menu, so the close is allowed
                ' to proceed even though minimize-to-tray is on.
                If closestate <> 1 Then
                    e.Cancel = True
                    Me.Visible = False
                    SetProcessWorkingSetSize()
                End If
            Else 
                ' The tray icon is disposed before End so it does not linger in the notification
                ' area after the process exits.
                NotifyIcon1.Dispose()
                End
            End If
        Else 
            ' The dialog is modal; the close is cancelled whatever the user picks, so a later
            ' close re-runs this logic with the updated settings.
            My.Forms.downto.ShowDialog()
            e.Cancel = True
        End If
       
    End Sub
    Private Sub DownloadBegin()
        _popmon = True
        End Sub
    
    Private Sub DownloadComplete()
        _popmon = False
    End Sub
    ''' <summary>
    ''' Downloads an advertisement image into the ad folder under the current directory and shows it
    ''' in PictureBox2. Any failure in loading, parsing or downloading is swallowed and just clears
    ''' the picture.
    ''' </summary>
    Private  Sub getad()
        If Directory.Exists(Environment.CurrentDirectory & "\ad\") = False Then
            Directory.CreateDirectory(Environment.CurrentDirectory & "\ad\")
        End If
        Try


            Dim context as string
            Dim title as string
            Dim xmlad as new Xml.XmlDocument
            Dim xmlnode as xmlnode
            ' The remote document is expected to hold a cdad/ad element. Its first child's text is
            ' used as the image download address, and its last child's text is used as the page
            ' opened on click.
            xmlad.Load("http://news-reader.example/ad/ad.xml")
            xmlnode = xmlad.SelectSingleNode("cdad/ad")
            title = xmlnode.FirstChild.InnerText
            context = xmlnode.LastChild.InnerText
            ' My.Computer.Network.DownloadFile without an overwrite argument throws if the target
            ' exists, so any earlier ad.jpg is deleted first.
            If IO.File.Exists(Environment.CurrentDirectory & "\ad\ad.jpg") Then
                IO.File.Delete(Environment.CurrentDirectory & "\ad\ad.jpg")
            End If
            My.Computer.Network.DownloadFile(title, Environment.CurrentDirectory & "\ad\ad.jpg")
            PictureBox2.Image = Image.FromFile(Environment.CurrentDirectory & "\ad\ad.jpg")
            ' The click target is kept in Tag; imageclick reads it back. The click handler is
            ' attached only after a successful download.
            PictureBox2.Tag = context
            AddHandler PictureBox2.Click,AddressOf imageclick
        Catch
            ' If SelectSingleNode finds no ad element, xmlnode is Nothing and the next access
            ' throws, landing here as well.
            PictureBox2.Image = Nothing
            End Try
    End Sub
    '图片点击事件
    Private Sub imageclick(ByVal sender As Object, ByVal e As EventArgs)
        Dim browser1 As New browser
        browser1.Show()
        ' RegisterAsBrowser is set on the new window's ActiveX control before navigating, the same
        ' setup used by newwindow2 and the site menu item.
        Dim browser2 As SHDocVw.WebBrowser = browser1.WebBrowser1.ActiveXInstance()
        browser2.RegisterAsBrowser = True
        browser1.WebBrowser1.Navigate(PictureBox2.Tag)
    End Sub
     ''' <summary>
     ''' Always leaves cancel False, so a page's script request to close its window is not blocked
     ''' by this handler.
     ''' </summary>
     Private Sub windowclosing(ByVal ischildwindow As Boolean, ByRef cancel As Boolean)
        cancel = False
     End Sub
     ''' <summary>
     ''' Handles popups from the embedded browser. A new browser form is opened and its ActiveX
     ''' Application object is handed back through ppDisp, so the popup loads inside that form
     ''' instead of a separate browser window.
     ''' </summary>
     Private Sub newwindow2(ByRef ppDisp As Object, ByRef Cancel As Boolean)
        Dim browser1 As New browser
        browser1.Show()
        Dim browser2 As SHDocVw.WebBrowser = browser1.WebBrowser1.ActiveXInstance()
        browser2.RegisterAsBrowser = True
        ppdisp = browser1.WebBrowser1.ActiveXInstance.Application
    End Sub

    ''' <summary>
    ''' Mirrors the browser's status text (for example, hovered link targets) into the status bar.
    ''' </summary>
    Private Sub statustextchange(ByVal text As String)
        StatusLabel1.Text = text
    End Sub
    ' 此函数读取源信息
    Private Sub readsource()
        ' Expected layout: each /dhrss/team has a tid attribute and a title child, and holds
        ' source elements with a sid attribute and name and url children. A missing title, tid,
        ' url or sid throws and aborts the load.
        Dim i As Integer
        Dim xmldoc As New Xml.XmlDocument
        xmldoc.Load(Application.StartupPath & "/source.xml")
        Dim xmlnodes As XmlNodeList

        xmlnodes = xmldoc.SelectNodes("/dhrss/team")
        Dim txt1, ttid As String

        For i = 0 To xmlnodes.Count - 1
            txt1 = xmlnodes(i)("title").InnerText
            ttid = xmlnodes(i).Attributes("tid").Value
            ' Top-level nodes (Level 0) are groups; their Tag holds the tid that delete and rename
            ' use to find the team element again.
            Dim treenode = TreeView1.Nodes.Add(txt1)
            treenode.ImageIndex = 1
            treenode.SelectedImageIndex = 1
            treenode.Tag = ttid
            TreeView1.Font = New Font("宋体", 10.5, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte))
            Dim sources As XmlNodeList
            sources = xmlnodes(i).SelectNodes("source")
            If sources.Count > 0 Then
                Dim x As Integer
                For x = 0 To sources.Count - 1
                    ' Sources with empty name text are skipped and never appear in the tree.
                    If sources(x)("name").InnerText <> Nothing Then
                        Dim sourcename As String = sources(x)("name").InnerText
                        Dim sourceurl As String = sources(x)("url").InnerText
                        Dim sid As String = sources(x).Attributes("sid").Value
                        Dim secnode = treenode.Nodes.Add(sourcename)
                        secnode.ImageIndex = 0
                        secnode.NodeFont = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                        ' The feed URL is stored as the tooltip; readrss is always called with a
                        ' node's ToolTipText, so this is the only place the URL lives in the UI.
                        secnode.ToolTipText = sourceurl

                        ' Child nodes (Level 1) carry the sid; delItem and relabel match it
                        ' together with the parent's tid.
                        secnode.Tag = sid

                    End If
                Next
            End If
        Next
    End Sub

    '此函数读取rss文章
    Private Sub readrss(ByVal url As String)
        ' The whole form is disabled while a feed loads; every exit path must set Enabled back to
        ' True and close the download form, as the error branch and the end of the method do.
        Me.Enabled = False
        Dim description, link As String
        Dim i As Integer
        Dim nodelist As XmlNodeList
        Dim datexml As String
        Dim downloadform As New download
        Dim hasstylesheet As Boolean
        hasstylesheet = True
        downloadform.Show()
        ' Clearing the body requires a document to already exist in WebBrowser1.
        Me.WebBrowser1.Document.Body.InnerHtml = Nothing
        Dim xmldoc As New Xml.XmlDocument

        ListView1.Items.Clear()
        Try
            Application.DoEvents()
            ' DoEvents lets the download form paint before the blocking Load call. Any load or
            ' parse error ends the method here after restoring the form.
            xmldoc.Load(url)
        Catch
            MsgBox("不好意思，这个源可能有些问题，请稍后再试!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "出错了!")
            downloadform.Close()
            Me.Enabled = True
            Exit Sub
        End Try

        Dim xpinode As XmlNode
        Dim xpistring As String
        Try
            ' If no xml-stylesheet processing instruction exists, xpinode is Nothing, the ToString
            ' call throws, and the Catch marks the feed as having no stylesheet.
            xpinode = xmldoc.SelectSingleNode("//processing-instruction('xml-stylesheet')")
            xpistring = xpinode.ToString
        Catch
            hasstylesheet = False
        End Try

        Application.DoEvents()
        nodelist = xmldoc.SelectNodes("/rss/channel")
        ' Without a stylesheet, the page is built by hand with Document.Write, starting with the
        ' channel title as a heading; all feed text is HTML-encoded before writing.
        If hasstylesheet = False AndAlso nodelist.Count > 0 Then
            Me.WebBrowser1.Document.Write("<h2 align=center>" & System.Net.WebUtility.HtmlEncode(nodelist(0)("title").InnerText) & "</h2>")
        End If
        nodelist = xmldoc.SelectNodes("/rss/channel/item")


        For i = 0 To nodelist.Count - 1
            ' The null-conditional plus If gives an empty string when an item lacks a title,
            ' pubDate, link or description element.
            Dim title As String = If(nodelist(i)("title")?.InnerText, "")
            Dim pubdate As String = If(nodelist(i)("pubDate")?.InnerText, "")
            link = If(nodelist(i)("link")?.InnerText, "")

            description = If(nodelist(i)("description")?.InnerText, "")
            ' Only a trailing '+hhmm' style offset is cut at the last '+'. For example, 'Sat, 01
            ' Jan 2000 08:00:00 +0800' becomes 'Sat, 01 Jan 2000 08:00:00 ' before conversion. A
            ' '-' offset is left in place.
            If pubdate.Contains("+") Then
                pubdate = pubdate.Remove(pubdate.LastIndexOf("+"))
            End If
            Application.DoEvents()
            Dim pubdatetime As Date
            Try
                ' CType uses the current culture's date parsing; any text it cannot convert jumps
                ' to the Catch, which shows the trimmed pubDate string instead.
                pubdatetime = CType(pubdate, DateTime)
                Dim yyear As Integer = pubdatetime.Year
                Dim mmonth As Integer = pubdatetime.Month
                Dim dday As Integer = pubdatetime.Day
                Dim dweek As Integer = pubdatetime.DayOfWeek
                Dim weekday As String
                ' DayOfWeek numbers Sunday as 0 and Monday to Saturday as 1 to 6, mapped to the
                ' Chinese weekday characters.
                Select Case dweek
                    Case 1
                        weekday = "一"
                    Case 2
                        weekday = "二"
                    Case 3
                        weekday = "三"
                    Case 4
                        weekday = "四"
                    Case 5
                        weekday = "五"
                    Case 6
                        weekday = "六"
                    Case 0
                        weekday = "日"
                End Select
                ' Produces year年month月day日星期<weekday><time of day>. For example, a Monday at
                ' 08:05:00 on day 3 of month 1 gives '…年1月3日星期一08:05:00'.
                datexml = yyear.ToString & "年" & mmonth.ToString & "月" & dday.ToString & "日" + "星期" + weekday + pubdatetime.TimeOfDay.ToString

                Application.DoEvents()
            Catch ex As Exception
                datexml = pubdate
            End Try
            ' Columns are title, formatted date and link. The link is also stored in Tag, where
            ' the click and double-click handlers read it.
            Dim listitem = ListView1.Items.Add(title)

            listitem.SubItems.Add(datexml)
            listitem.SubItems.Add(link)
            ' Each item becomes a linked heading, a date line, the full description and a rule.
            ' Everything is encoded, so HTML inside descriptions shows as text.
            If hasstylesheet = False Then
                Me.WebBrowser1.Document.Write("<h3><a href=""" + System.Net.WebUtility.HtmlEncode(link) + """ target=_blank>" + System.Net.WebUtility.HtmlEncode(title) + "</a></h3>")
                Me.WebBrowser1.Document.Write("<p>" + System.Net.WebUtility.HtmlEncode(datexml) + "</p>")
                Me.WebBrowser1.Document.Write("<p>" + System.Net.WebUtility.HtmlEncode(description) + "</p>")
                Me.WebBrowser1.Document.Write("<hr>")
            End If
            
            If description.Length > 200 Then
                description = description.Remove(200)
            End If
            listitem.Tag = link
        Next

        ' With a stylesheet, the browser is pointed at the feed URL itself so the stylesheet
        ' renders it, replacing the written content.
        If hasstylesheet = True Then
            Me.WebBrowser1.Navigate(url)
        End If
        downloadform.Close()
        Me.Enabled = True
    End Sub

    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick


        Dim url As String
        ' Uses the first selected item, so it expects the click to have selected an item.
        url = Me.ListView1.SelectedItems.Item(0).Tag.ToString
        Me.WebBrowser1.Navigate(url)
    End Sub
    ''' <summary>
    ''' After the modal subscribe dialog closes, the tree is rebuilt from source.xml so newly added
    ''' feeds appear; the first group is selected if any exist.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        My.Forms.subcribe.ShowDialog()
        TreeView1.Nodes.Clear()
        readsource()
        TreeView1.ExpandAll()
        If TreeView1.Nodes.Count > 0 Then TreeView1.SelectedNode = TreeView1.Nodes.Item(0)

    End Sub
    Private Sub ToolStripButton10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        WebBrowser1.Navigate(addressBox.Text)
    End Sub
    ''' <summary>
    ''' Back and forward buttons follow the browser's history state through these change events.
    ''' </summary>
    Private Sub WebBrowser1_CanGoBackChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.CanGoBackChanged
        If WebBrowser1.CanGoBack Then
            backButton.Enabled = True
        Else
            backButton.Enabled = False
        End If
    End Sub
    Private Sub WebBrowser1_CanGoForwardChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.CanGoForwardChanged
        If WebBrowser1.CanGoForward Then
            forwardButton.Enabled = True
        Else
            forwardButton.Enabled = False
        End If
    End Sub
    Private Sub ToolStripButton4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.MouseHover
        StatusLabel1.Text = "订阅rss源"
    End Sub
    Private Sub ToolStripButton4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.MouseLeave
        StatusLabel1.Text = ""
    End Sub
    Private Sub backButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles backButton.Click
        WebBrowser1.GoBack()
    End Sub
    Private Sub forwardButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles forwardButton.Click
        WebBrowser1.GoForward()
    End Sub
    Private Sub homeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles homeButton.Click
        WebBrowser1.GoHome()
    End Sub
    Private Sub refreshButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles refreshButton.Click
        WebBrowser1.Refresh()
    End Sub
    Private Sub stopButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles stopButton.Click
        WebBrowser1.Stop()
    End Sub
    Private Sub printButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles printButton.Click
        WebBrowser1.ShowPrintDialog()
    End Sub
    ''' <summary>
    ''' On each completed document: trim memory, sync the address box and status, and hide the
    ''' progress bar that Navigating showed.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        SetProcessWorkingSetSize()
        addressBox.Text = WebBrowser1.Url.ToString
        StatusLabel1.Text = WebBrowser1.StatusText

        ProgressBar1.Visible = False
        ' RemoveHandler runs first so that repeated completion events for the same document do not
        ' attach the middle-click handler more than once.
        RemoveHandler WebBrowser1.Document.MouseDown, AddressOf WebBrowser_mousedown
        AddHandler WebBrowser1.Document.MouseDown, AddressOf WebBrowser_mousedown
    End Sub
    '鼠标事件
    Private Sub WebBrowser_mousedown(ByVal sender As Object, ByVal e As HtmlElementEventArgs)
        ' A middle-click on a link, or on an element whose direct parent is a link, opens that
        ' href in a new browser form. Deeper nesting under the anchor is not detected.
        If e.MouseButtonsPressed = System.Windows.Forms.MouseButtons.Middle Then
            Dim temptime As TimeSpan = Now.Subtract(lastmiddleclick)
            ' New TimeSpan(1) is one tick, so the gate only rejects a second middle-click arriving
            ' within the same tick as the last one.
            If temptime > New TimeSpan(1) Then
                Dim clickedElement As HtmlElement = WebBrowser1.Document.GetElementFromPoint(e.MousePosition)
                If clickedElement.TagName = "A" Then
                    Dim browser1 As New browser()
                    browser1.Show()
                    browser1.WebBrowser1.Navigate(clickedElement.GetAttribute("href"))
                    lastmiddleclick = Now
                    ' After opening the new window, the parameterless mouse_event overload sends a
                    ' synthetic button event through the user32 import.
                    mouse_event()
                ElseIf clickedElement.Parent.TagName = "A" Then
                    Dim browser1 As New browser()
                    browser1.Show()
                    browser1.WebBrowser1.Navigate(clickedElement.Parent.GetAttribute("href"))
                    lastmiddleclick = Now
                    mouse_event()
                End If

            End If

        End If
     End Sub
    '取消左键
    Public Sub mouse_event()
        ' Calls the user32 mouse_event import with flag value 2 and zero position, button and
        ' extra-info arguments; any exception is shown in a message box.
        Try
            mouse_event(2, 0, 0, 0, 0)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Public Declare Sub mouse_event Lib "USER32" _
             (ByVal dwFlags As Integer, _
              ByVal dX As Integer, _
              ByVal dy As Integer, _
              ByVal cButtons As Integer, _
              ByVal dwExtraInfo As Integer)
    ''' <summary>
    ''' Refresh reloads the feed of the currently selected tree node, but only when the list already
    ''' holds items, then moves the selection to the first group.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click


        If Me.ListView1.Items.Count > 0 Then
            readrss(Me.TreeView1.SelectedNode.ToolTipText)
            TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
        End If
    End Sub
   
    Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Called when the form hides to the tray, when it is minimized and after each page load. The
    ''' -1S literals widen to Integer -1 for both limits.
    ''' </summary>
    Public Sub SetProcessWorkingSetSize()
        Dim currentProcess As Process
        Try
            currentProcess = Process.GetCurrentProcess
            SetProcessWorkingSetSize( _
               currentProcess.Handle, -1S, -1S)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A left-click selects the node under the pointer and loads its feed only for source nodes
    ''' (Level above 0), since groups have no URL tooltip. A right-click selects the node and opens
    ''' the context menu so delete and rename act on it.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick


        Dim nodeClick As TreeNode
        Dim nodeRight As TreeNode
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            nodeClick = TreeView1.GetNodeAt(New Point(e.X, e.Y))
            TreeView1.SelectedNode = nodeClick
            If TreeView1.SelectedNode.Level > 0 Then
                readrss(TreeView1.SelectedNode.ToolTipText)
            End If
        End If
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            nodeRight = TreeView1.GetNodeAt(New Point(e.X, e.Y))
            TreeView1.SelectedNode = nodeRight
            ContextMenuStrip1.Show(TreeView1, e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' The progress bar is shown here and hidden again in DocumentCompleted.
    ''' </summary>
    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        ProgressBar1.Visible = True

        ' Navigations to a javascript:window.close() URL are intercepted. Yes sends the browser to
        ' its home page instead of closing; No cancels the navigation.
        If e.Url.ToString.Contains("javascript:window.close()") Then
            Dim answer = MsgBox("您在查看的网页正在试图关闭窗口。" & vbCr & "是否关闭此窗口", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "畅达新闻阅读器")
            If answer = MsgBoxResult.Yes Then
                WebBrowser1.GoHome()
            Else
                e.Cancel = True
            End If

        End If
    End Sub

    Private Sub WebBrowser1_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles WebBrowser1.ProgressChanged
        ProgressBar1.Maximum = e.MaximumProgress
        ' Negative progress values are clamped to 0 so Value stays within the bar's range.
        ProgressBar1.Value = Math.Max(e.CurrentProgress, 0)
        ' Percent label, for example current 50 of maximum 200 gives '25%'.
        ProgressBar1.Text = (e.CurrentProgress / e.MaximumProgress * 100).ToString + "%"
    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        Dim i As Integer

        Dim clickedItem As New ListViewItem
        ' The item under the pointer is found by testing each item's rectangle. If none contains
        ' the point, clickedItem stays a new empty item whose Tag is Nothing, so nothing opens.
        For i = 0 To ListView1.Items.Count - 1
            Dim maxRect As Rectangle = ListView1.GetItemRect(i)
            If maxRect.Contains(e.X, e.Y) Then
                clickedItem = ListView1.Items(i)
                Exit For
            End If
        Next

        ' Opens the item's link in a separate browser form instead of the embedded browser used by
        ' a single click.
        Dim link As String = clickedItem.Tag
        If link <> Nothing Then
            Dim browser1 As New browser
            browser1.Show()
            browser1.WebBrowser1.Navigate(link)
        End If
    End Sub

    Private Sub ToolStripButton3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.MouseHover
        StatusLabel1.Text = "刷新feed源"
    End Sub

    Private Sub ToolStripButton3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.MouseLeave
        StatusLabel1.Text = ""
    End Sub

    Private Sub ToolStripButton2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.MouseHover
        StatusLabel1.Text = "打开miniDB轻量浏览器"
    End Sub

    Private Sub ToolStripButton2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.MouseLeave
        StatusLabel1.Text = ""
    End Sub


    ''' <summary>
    ''' Adds a new team element with a title child and the next three-digit tid to source.xml, then
    ''' rebuilds the tree. An empty or cancelled input skips the write but still rebuilds.
    ''' </summary>
    Private Sub addteamItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addteamItem.Click
        Dim input As String
        input = InputBox("请输入新新闻组的标题", "输入")
        If input <> Nothing Then
            Dim xmldoc As New XmlDocument
            Dim xmlnode1 As XmlNode
            Dim xmlnode As XmlNode
            xmlnode1 = xmldoc.CreateElement("team")
            xmlnode = xmldoc.CreateElement("title")
            Dim xmlattribute As XmlAttribute = xmldoc.CreateAttribute("tid")
            xmlnode.InnerText = input
            xmldoc.Load(Application.StartupPath & "/source.xml")
            Dim xmlnodelist As XmlNodeList
            xmlnodelist = xmldoc.SelectNodes("/dhrss")
            Dim nodecount As Integer = xmlnodelist.Count
            Dim lasttid As String = "000"
            ' The /dhrss query returns the root element, so this reads the tid of its last child,
            ' meaning the most recently added team. It stays '000' when the root is empty.
            If xmlnodelist(xmlnodelist.Count - 1).HasChildNodes Then lasttid = xmlnodelist(xmlnodelist.Count - 1).LastChild.Attributes("tid").Value
            ' Leading zeros are stripped before Val. For example, '007' gives 7, and '000' becomes
            ' an empty string, which Val turns into 0.
            Dim tid1 As Integer = Val(lasttid.TrimStart("0"c))

            Dim tid2 As String
            ' Pads the incremented id to at least three digits: 7 + 1 gives '008', 41 + 1 gives
            ' '042', and 999 + 1 gives '1000'.
            If (tid1 + 1).ToString.Length >= 3 Then
                tid2 = (tid1 + 1).ToString
            ElseIf (tid1 + 1).ToString.Length = 2 Then
                tid2 = "0" + (tid1 + 1).ToString
            Else
                tid2 = "00" + (tid1 + 1).ToString
            End If
            xmlattribute.Value = tid2
            ' The team is appended to the root first, then the title is placed inside it through
            ' LastChild, which is that new team; the tid attribute is attached before saving.
            xmlnodelist((nodecount - 1)).AppendChild(xmlnode1)
            xmlnodelist((nodecount - 1)).LastChild.AppendChild(xmlnode)
            xmlnode1.Attributes.Append(xmlattribute)
            xmldoc.Save(Application.StartupPath & "/source.xml")
        End If
        TreeView1.Nodes.Clear()
        readsource()
        TreeView1.ExpandAll()
    End Sub

    Private Sub addrssItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles addrssItem.Click
        My.Forms.subcribe.ShowDialog()
        TreeView1.Nodes.Clear()
        readsource()
        TreeView1.ExpandAll()
    End Sub
    ''' <summary>
    ''' Deletes the selected tree node's element from source.xml after confirmation. The context
    ''' menu is hidden first so it does not stay over the message box.
    ''' </summary>
    Private Sub delItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles delItem.MouseDown
        ContextMenuStrip1.Visible = False
        Dim ifdel As MsgBoxResult = MsgBox("删除选中项吗？", MsgBoxStyle.YesNo, "删除")
        If ifdel = MsgBoxResult.Yes Then
            Dim xmldoc As New XmlDocument
            Dim treenode As TreeNode = TreeView1.SelectedNode
            Dim i As Integer

            ' A source node is located by its parent's tid and its own sid, since sids are matched
            ' only within their team. Inner matching stops after the first removed source.
            If treenode.Level = 1 Then

                Dim tid As String = treenode.Parent.Tag
                xmldoc.Load(Application.StartupPath & "/source.xml")
                Dim xmlnodelist As XmlNodeList
                xmlnodelist = xmldoc.SelectNodes("/dhrss/team")
                For i = 0 To xmlnodelist.Count - 1
                    If xmlnodelist(i).Attributes("tid").Value = tid Then
                        Dim listnode As XmlNodeList
                        listnode = xmlnodelist(i).SelectNodes("source")
                        Dim ii As Integer
                        For ii = 0 To listnode.Count - 1

                            If listnode(ii).Attributes("sid").Value = treenode.Tag Then
                                listnode(ii).RemoveAll()
                                ' RemoveAll clears the element's children and attributes, then the
                                ' element itself is detached from its team; the file is saved
                                ' right after.
                                listnode(ii).ParentNode.RemoveChild(listnode(ii))
                                xmldoc.Save(Application.StartupPath & "/source.xml")
                                Exit For
                            End If

                        Next
                    End If
                Next
            Else
                xmldoc.Load(Application.StartupPath & "/source.xml")
                Dim xmlnodelist As XmlNodeList
                xmlnodelist = xmldoc.SelectNodes("/dhrss/team")
                For i = 0 To xmlnodelist.Count - 1
                    ' For a group node, every team whose tid equals the node's Tag is removed
                    ' along with all of its sources.
                    If xmlnodelist(i).Attributes("tid").Value = treenode.Tag Then
                        xmlnodelist(i).RemoveAll()
                        xmlnodelist(i).ParentNode.RemoveChild(xmlnodelist(i))
                        xmldoc.Save(Application.StartupPath & "/source.xml")
                    End If
                Next
            End If
            ' The tree and list are rebuilt from the saved file, so the UI reflects exactly what
            ' remains in source.xml.
            TreeView1.Nodes.Clear()
            readsource()
            TreeView1.ExpandAll()
            ListView1.Items.Clear()
            If TreeView1.Nodes.Count > 0 Then TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
        End If
    End Sub

    ''' <summary>
    ''' Hovering a source shows its feed URL; group nodes have no tooltip, so the status text is
    ''' cleared.
    ''' </summary>
    Private Sub TreeView1_NodeMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseHoverEventArgs) Handles TreeView1.NodeMouseHover
        StatusLabel1.Text = (e.Node.ToolTipText)
    End Sub

    Private Sub 关于mitariaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于mitariaToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub 访问DBToolStripMenuItem_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 访问DBToolStripMenuItem.MouseDown
        Dim browser1 As New browser
        browser1.Show()
        Dim browser2 As SHDocVw.WebBrowser = browser1.WebBrowser1.ActiveXInstance()
        browser2.RegisterAsBrowser = True
        browser1.WebBrowser1.Navigate("http://www.reader-vendor.example")
    End Sub

    Private Sub 关于RSSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于RSSToolStripMenuItem.Click
      
        Dim browser1 As New browser
        browser1.Show()
        browser1.WebBrowser1.Navigate("http://cyber.law.harvard.edu/rss/rss.html")
    End Sub

    Private Sub 关于mitariaToolStripMenuItem_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于mitariaToolStripMenuItem.MouseHover
        StatusLabel1.Text = "关于畅达新闻阅读器"
    End Sub

    Private Sub 关于mitariaToolStripMenuItem_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于mitariaToolStripMenuItem.MouseLeave
        StatusLabel1.Text = ""
    End Sub

    Private Sub 关于RSSToolStripMenuItem_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于RSSToolStripMenuItem.MouseHover
        StatusLabel1.Text = "什么是rss2.0？"
    End Sub

    Private Sub 关于RSSToolStripMenuItem_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于RSSToolStripMenuItem.MouseLeave
        StatusLabel1.Text = ""
    End Sub

    Private Sub 访问DBToolStripMenuItem_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 访问DBToolStripMenuItem.MouseHover
        StatusLabel1.Text = "访问畅达新闻阅读器官方网站"
    End Sub

    Private Sub 访问DBToolStripMenuItem_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 访问DBToolStripMenuItem.MouseLeave
        StatusLabel1.Text = ""
    End Sub

    Private Sub renameItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles renameItem.MouseDown
        Dim newtitle As String
        newtitle = InputBox("请输入修改后的标题:", "修改标题")
        If newtitle <> Nothing Then
            ' relabel rewrites the file, then the tree is reloaded from it. Selecting Nodes(0)
            ' afterwards expects at least one group to exist.
            Call relabel(Me.TreeView1.SelectedNode, newtitle)
            Me.TreeView1.Nodes.Clear()
            readsource()
            Me.TreeView1.ExpandAll()
            Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0)
        End If
    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.collection.Show()
    End Sub
    ''' <summary>
    ''' Setting closestate before Close makes FormClosing let the close through rather than hiding
    ''' to the tray.
    ''' </summary>
    Private Sub 关闭ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭ToolStripMenuItem.Click
        closestate = 1
        Me.Close()
    End Sub
    Private Sub tsbcolle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbcolle.Click

        My.Forms.collection.ShowDialog()
        My.Forms.collection.Activate()
    End Sub
    Private Sub 打开新闻阅读器ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打开新闻阅读器ToolStripMenuItem.Click
        Me.Show()
    End Sub
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim browser1 As New browser
        browser1.Show()
        browser1.Select()
    End Sub
    ''' <summary>
    ''' Minimizing trims the working set in the same way hiding to the tray does.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowState = FormWindowState.Minimized Then
            SetProcessWorkingSetSize()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the tray icon toggles the main window between shown and hidden.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        If Me.Visible = False Then
            Me.Show()
        Else
            Me.Visible = False
        End If
    End Sub

    Private Sub ToolStripStatusLabel1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.collection.Show()
    End Sub


    ''' <summary>
    ''' 按节点更改文本
    ''' </summary>
    ''' <param name="treenode1">节点对象</param>
    ''' <param name="newtitle">修改的文本</param>
    Public Sub relabel(ByVal treenode1 As TreeNode, ByVal newtitle As String)
        Dim xmldoc As New XmlDocument
        Dim i As Integer
        Dim ii As Integer
        Dim listnode As XmlNodeList
        xmldoc.Load(Application.StartupPath & "/source.xml")
        Dim xmlnodelist As XmlNodeList
        ' A group's title and a source's name are both changed through FirstChild, so this relies
        ' on title and name being the first child elements as readsource expects.
        If treenode1.Level = 0 Then
            xmlnodelist = xmldoc.SelectNodes("/dhrss/team")
            For i = 0 To xmlnodelist.Count - 1
                If xmlnodelist(i).Attributes("tid").Value = treenode1.Tag Then
                    xmlnodelist(i).FirstChild.InnerText = newtitle
                End If
            Next
        Else
            ' Sources are matched by the parent's tid and then the node's sid, the same lookup
            ' used for deletion.
            Dim tid As String = treenode1.Parent.Tag
            xmldoc.Load(Application.StartupPath & "/source.xml")
            xmlnodelist = xmldoc.SelectNodes("/dhrss/team")
            For i = 0 To xmlnodelist.Count - 1
                If xmlnodelist(i).Attributes("tid").Value = tid Then
                    listnode = xmlnodelist(i).SelectNodes("source")
                    For ii = 0 To listnode.Count - 1
                        If listnode(ii).Attributes("sid").Value = treenode1.Tag Then
                            listnode(ii).FirstChild.InnerText = newtitle

                        End If
                    Next
                End If
            Next
        End If
        ' The file is saved even when no element matched, leaving source.xml's content unchanged
        ' in that case.
        xmldoc.Save(Application.StartupPath & "/source.xml")

    End Sub

    Private Sub Ie设置ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ie设置ToolStripMenuItem.Click
        ' Opens the Windows Internet Options control panel on its first tab through rundll32.
        Shell("rundll32.exe   shell32.dll,Control_RunDLL   inetcpl.cpl,,0", AppWinStyle.NormalFocus)
    End Sub

    Private Sub addressBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles addressBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            WebBrowser1.Navigate(addressBox.Text)
        End If

    End Sub

 
    ''' <summary>
    ''' Same behaviour as the refresh toolbar button: reload the selected node's feed only when the
    ''' list already has items, then select the first group.
    ''' </summary>
    Private Sub 刷新ToolStripMenuItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 刷新ToolStripMenuItem.MouseDown
        If Me.ListView1.Items.Count > 0 Then
            readrss(Me.TreeView1.SelectedNode.ToolTipText)
            TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
        End If
    End Sub
End Class
