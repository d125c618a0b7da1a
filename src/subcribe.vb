' A dialog that adds a feed subscription to source.xml under a team picked from the combo box. On
' load it lists every team title from source.xml and may fill the URL from the clipboard. The
' checkbox chooses between a typed name and the feed's own RSS channel title. Confirming checks
' the fields, gets the name (through gettitle when checked), then writeurl appends a numbered
' source element and saves the file.
Imports System.Xml
Public Class subcribe

    ''' <summary>
    ''' Validates input, resolves the channel name, appends the subscription and closes the dialog.
    ''' Yes on a prompt keeps the dialog open for re-entry, No closes it without saving; a title that
    ''' can't be fetched keeps it open too.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim name1 As String
        Dim result, result2 As MsgBoxResult
        If CheckBox1.Checked Then
            If urlbox.Text = "" Then
                result = MsgBox("链接地址为空，请重新输入。", MsgBoxStyle.YesNo)
                If result = MsgBoxResult.No Then
                    Me.Close()
                End If
                Exit Sub
            End If

        Else

            ' Both boxes are tested, so when both are empty the message names both missing parts,
            ' name first then URL.
            If namebox.Text = "" Or urlbox.Text = "" Then
                Dim missing, namepart, urlpart As String
                If namebox.Text = "" Then
                    namepart = "名称"
                End If
                If urlbox.Text = "" Then
                    urlpart = "网址"
                End If
                If namepart <> "" Then
                    ' missing starts as Nothing, which VB concatenation treats as an empty string.
                    missing = missing + namepart
                End If
                If urlpart <> "" Then
                    missing = missing + urlpart
                End If
                result2 = MsgBox(missing + "为空，请重新输入。", MsgBoxStyle.YesNo)
                If result2 = MsgBoxResult.No Then
                    Me.Close()
                End If
                Exit Sub

            End If
        End If

        If Not CheckBox1.Checked Then
            name1 = namebox.Text
        Else
            name1 = gettitle(urlbox.Text)
            ' gettitle returns Nothing after a failed load or lookup, so the dialog stays open for
            ' the user to type a name instead.
            If name1 Is Nothing Then Exit Sub
        End If
        writeurl(name1, urlbox.Text)
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the URL as XML and returns the text of /rss/channel/title. Any exception is caught and
    ''' reported, and title is then still unassigned, so the caller receives Nothing.
    ''' </summary>
    Private Function gettitle(ByVal url1 As String)
        Dim xmldoc As XmlDocument
        Dim n As XmlNode
        Dim title As String
        Try
            xmldoc = New XmlDocument()
            ' With no resolver set, external DTDs and entities referenced by the feed are not
            ' fetched.
            xmldoc.XmlResolver = Nothing
            xmldoc.Load(url1)
            n = xmldoc.SelectSingleNode("/rss/channel/title")
            title = n.InnerText
        Catch
            MsgBox("获取源标题失败，请自主输入", MsgBoxStyle.Critical, "出错了!")
        End Try

        Return title
    End Function
    Private Sub writeurl(ByVal name As String, ByVal url1 As String)
        Dim Xmldoc As XmlDocument
        Dim nodename, nodeurl, newnode1 As XmlNode
        Dim nodes As XmlNodeList
        Dim sid, lastsid As String
        Dim lastsid2, i As Int32
        Xmldoc = New XmlDocument()
        Xmldoc.Load(Application.StartupPath + "/source.xml")
        nodename = Xmldoc.CreateElement("name")
        nodeurl = Xmldoc.CreateElement("url")
        newnode1 = Xmldoc.CreateElement("source")
        Dim attrs As XmlAttribute = Xmldoc.CreateAttribute("sid")
        nodename.InnerText = name
        nodeurl.InnerText = url1
        Xmldoc.Load(Application.StartupPath + "/source.xml")
        ' Every team whose title equals the selected combo item gets the new source, and the file
        ' is saved inside the loop after each match.
        nodes = Xmldoc.SelectNodes("/dhrss/team")
        For i = 0 To nodes.Count - 1
            If nodes(i)("title").InnerText = ComboBox1.SelectedItem Then
                ' The first child is the team's title, so more than one child means at least one
                ' source already exists and the last child supplies the previous sid.
                If nodes(i).ChildNodes.Count > 1 Then
                    lastsid = nodes(i).LastChild.Attributes("sid").Value
                    lastsid2 = CType(lastsid.TrimStart("0"c), Integer)
                Else
                    lastsid2 = 0
                End If

                ' New sids are padded to three digits. For example, "007" trims to 7, becomes 8
                ' and gives "008", while "099" gives 100 and "100".
                If (lastsid2 + 1).ToString.Length >= 3 Then
                    sid = (lastsid2 + 1).ToString
                ElseIf (lastsid2 + 1).ToString.Length = 2 Then
                    sid = "0" + (lastsid2 + 1).ToString
                Else
                    sid = "00" + (lastsid2 + 1).ToString
                End If
                attrs.Value = sid
                newnode1 = nodes(i).AppendChild(newnode1)
                newnode1.AppendChild(nodename)
                newnode1.AppendChild(nodeurl)
                newnode1.Attributes.Append(attrs)
                Xmldoc.Save(Application.StartupPath + "/source.xml")
            End If

        Next
    End Sub


    Private Sub subcribe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Xmldoc As XmlDocument
        Dim nodes As XmlNodeList
        Dim teamname As String
        Dim i As Int32
        Xmldoc = New XmlDocument()
        ComboBox1.Items.Clear()
        namebox.Clear()
        urlbox.Clear()
        Xmldoc.Load(Application.StartupPath + "/source.xml")
        nodes = Xmldoc.SelectNodes("/dhrss/team")
        For i = 0 To nodes.Count - 1
            teamname = nodes(i)("title").InnerText
            ComboBox1.Items.Add(teamname)
        Next
        ' With no team in source.xml the box stays empty.
        If ComboBox1.Items.Count > 0 Then ComboBox1.Text = CType(ComboBox1.Items(0), String)
        If Clipboard.ContainsText Then
            Dim url1 As String
            url1 = Clipboard.GetText()
            ' Both substring checks are case-sensitive, so only clipboard text containing
            ' lowercase "http" and "xml" is treated as a feed URL.
            If url1.Contains("http") AndAlso url1.Contains("xml") Then
                urlbox.Text = url1
            End If
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' A checked box means the name comes from the feed, so the name field is disabled and
        ' ignored on confirm.
        If CheckBox1.Checked Then
            namebox.Enabled = False
        Else
            namebox.Enabled = True
        End If
    End Sub
End Class
