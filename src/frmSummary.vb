' Fills a three-column list view with hardware and system details read from two XML files in the
' application folder. The section shown is chosen by the form's Tag string, which must be set
' before Load runs. Sections from sys.po are found by tag name or by category path, and each
' child's Item and Value (or CODEC, Manufacturer and Description) text is cut out of its CDATA
' wrapper into a row. Sections from dx.xml copy each child element's name and inner text instead.
' LoadList handles the plain Item/Value categories, so most Tag values only pass it an XPath;
' errors are swallowed, so a missing section just leaves the list short or empty.
Imports System.Xml
Public Class frmSummary

    ''' <summary>
    ''' Columns are added first so every branch writes into the same layout: column 0 for names, 1
    ''' for values and 2 for descriptions, which only the codec branches fill. Tag values 19 and 20,
    ''' and any value not listed, leave only the column headers.
    ''' </summary>
    Private Sub frmSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListViewSummary.Columns.Add("Property", 191, HorizontalAlignment.Left)
        ListViewSummary.Columns.Add("Value", 291, HorizontalAlignment.Left)
        ListViewSummary.Columns.Add("Description", 210, HorizontalAlignment.Left)
        If Me.Tag = "1" Then
            Try
                Dim xmlDoc As New XmlDocument
                Try
                    ' When the error message contains the missing-file text, the form is closed,
                    ' and other load errors are ignored. Close does not return from this method,
                    ' so the lines below still run.
                    xmlDoc.Load(AppDomain.CurrentDomain.BaseDirectory & "sys.po")
                Catch ex As Exception
                    If ex.Message.IndexOf("Could not find file") > -1 Then
                        Me.Close()
                    End If
                End Try
                ' Only the first Category element in document order is read. Its child nodes
                ' become the rows, and the Count check keeps nodeList(0) from being Nothing.
                Dim nodeList As XmlNodeList = xmlDoc.GetElementsByTagName("Category")
                If nodeList.Count <> 0 Then
                    Dim i As Integer = 0
                    Dim lvitem As ListViewItem
                    Dim ValueLine As String = ""
                    Dim ItemLine As String = ""
                    ' Three slots are allocated but only two are filled, so the Description column
                    ' stays blank for these rows.
                    Dim values(2) As String
                    Dim index As Integer
                    i = 0
                    ' Up to 26 children are read. Past the last child, ChildNodes(i) returns
                    ' Nothing and the following member access throws. The outer Catch then ends
                    ' the loop, and rows already added stay in the list.
                    For index = 0 To 25
                        'to recover element of XmlNodeList using Item.method() with index
                        ItemLine = nodeList(0).ChildNodes(i).Item("Item").InnerXml
                        ' InnerXml starts with the 9-character opener "<![CDATA[", so the text
                        ' runs from index 9 up to "]]>". For "<![CDATA[Intel]]>", IndexOf gives 14
                        ' and Substring(9, 5) yields "Intel". Without that wrapper, IndexOf
                        ' returns -1, the length goes negative, and Substring throws.
                        values(0) = ItemLine.Substring(9, ItemLine.IndexOf("]]>") - 9)

                        ValueLine = nodeList(0).ChildNodes(i).Item("Value").InnerXml
                        values(1) = ValueLine.Substring(9, ValueLine.IndexOf("]]>") - 9)
                        lvitem = New ListViewItem(values) ' adds values to new row
                        Me.ListViewSummary.Items.Add(lvitem)
                        i += 1
                    Next
                Else
                End If

            Catch ex As Exception
                'ignore any error
            End Try

        ElseIf Me.Tag = "2" Then
            Try
                Dim xmlDoc As New XmlDocument
                Try
                    xmlDoc.Load(AppDomain.CurrentDomain.BaseDirectory & "sys.po")
                Catch ex As Exception
                    If ex.Message.IndexOf("Could not find file") > -1 Then
                        Me.Close()
                    End If
                End Try
                ' The header row is added before the lookup, so it appears even when no codec
                ' entries are found.
                Me.ListViewSummary.Items.Add("Audio Codecs")
                ' The path walks from the MsInfo root through nested Category elements matched on
                ' their name attribute, and only the first match is used. With no match,
                ' nodeList(0) is Nothing and the inner Catch swallows the error.
                Dim nodeList As XmlNodeList = xmlDoc.SelectNodes("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Multimedia']/Category[@name='Audio Codecs']")
                Dim lvitem As ListViewItem
                Dim CODECNameLine As String = ""
                Dim ManufacturerLine As String = ""
                Dim DescriptionLine As String = ""
                Dim values(3) As String
                Dim index As Integer
                Dim i As Integer = 0
                Try
                    ' The loop has its own Try, so running out of children ends only this loop.
                    ' Each codec row fills all three columns.
                    For index = 0 To 25
                        'to recover element of XmlNodeList specifying node path in recover method 
                        'to recover element of XmlNodeList using Item.method() with index
                        CODECNameLine = nodeList(0).ChildNodes(i).Item("CODEC").InnerXml
                        values(0) = CODECNameLine.Substring(9, CODECNameLine.IndexOf("]]>") - 9)

                        ManufacturerLine = nodeList(0).ChildNodes(i).Item("Manufacturer").InnerXml
                        values(1) = ManufacturerLine.Substring(9, ManufacturerLine.IndexOf("]]>") - 9)

                        DescriptionLine = nodeList(0).ChildNodes(i).Item("Description").InnerXml
                        values(2) = DescriptionLine.Substring(9, DescriptionLine.IndexOf("]]>") - 9)
                        lvitem = New ListViewItem(values) ' adds values to new row
                        Me.ListViewSummary.Items.Add(lvitem)
                        i += 1
                    Next
                Catch ex As Exception
                End Try

            Catch ex As Exception
                'ignore any error
            End Try
        ElseIf Me.Tag = "3" Then
            Try
                Dim xmlDoc As New XmlDocument
                Try
                    xmlDoc.Load(AppDomain.CurrentDomain.BaseDirectory & "sys.po")
                Catch ex As Exception
                    If ex.Message.IndexOf("Could not find file") > -1 Then
                        Me.Close()
                    End If
                End Try
                Me.ListViewSummary.Items.Add("Video Codecs")
                ' The path is the same as in Tag 2 except that the last category is Video Codecs.
                Dim nodeList As XmlNodeList = xmlDoc.SelectNodes("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Multimedia']/Category[@name='Video Codecs']")
                Dim lvitem As ListViewItem
                Dim CODECNameLine As String = ""
                Dim ManufacturerLine As String = ""
                Dim DescriptionLine As String = ""
                Dim values(3) As String
                Dim index As Integer
                Dim i As Integer = 0
                ' This inner Try matters here: a codec list shorter than 26 still lets the dx.xml
                ' display section below run.
                Try
                    For index = 0 To 25
                        'to recover element of XmlNodeList specifying node path in recover method 
                        'to recover element of XmlNodeList using Item.method() with index
                        CODECNameLine = nodeList(0).ChildNodes(i).Item("CODEC").InnerXml
                        values(0) = CODECNameLine.Substring(9, CODECNameLine.IndexOf("]]>") - 9)

                        ManufacturerLine = nodeList(0).ChildNodes(i).Item("Manufacturer").InnerXml
                        values(1) = ManufacturerLine.Substring(9, ManufacturerLine.IndexOf("]]>") - 9)

                        DescriptionLine = nodeList(0).ChildNodes(i).Item("Description").InnerXml
                        values(2) = DescriptionLine.Substring(9, DescriptionLine.IndexOf("]]>") - 9)
                        lvitem = New ListViewItem(values) ' adds values to new row
                        Me.ListViewSummary.Items.Add(lvitem)
                        i += 1
                    Next
                Catch ex As Exception
                End Try
                ' An empty row separates the codec rows from the display-device rows.
                Me.ListViewSummary.Items.Add("")
                Try
                    ' The same XmlDocument is reused for dx.xml, and a failed load is ignored.
                    xmlDoc.Load(AppDomain.CurrentDomain.BaseDirectory & "dx.xml")
                Catch ex As Exception

                End Try

                Dim values2(2) As String
                Try
                    nodeList = xmlDoc.GetElementsByTagName("DisplayDevice")

                    ' Unlike the fixed 26-pass loops, this one runs over the first DisplayDevice
                    ' element's children, writing each child's tag name and inner text. The
                    ' counter i is reused from the codec loop and restarts at 0 here.
                    For i = 0 To nodeList.Item(0).ChildNodes.Count - 1

                        'to recover element of XmlNodeList using Item.method() with index
                        values2(0) = nodeList(0).ChildNodes(i).Name
                        values2(1) = nodeList(0).ChildNodes(i).InnerText
                        lvitem = New ListViewItem(values2) ' adds values to new row
                        Me.ListViewSummary.Items.Add(lvitem)
                    Next
                Catch ex As Exception

                End Try


            Catch ex As Exception
                'ignore any error
            End Try
        ElseIf Me.Tag = "4" Then
            ' Tags 4 to 18 each map to one sys.po category path, and LoadList does the reading.
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='CD-ROM']")
        ElseIf Me.Tag = "5" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Sound Device']")

            ' Tag 5 appends sound data from dx.xml after the Sound Device rows that LoadList added
            ' from sys.po, under two header rows. A missing sys.po has already closed the form in
            ' LoadList, but these lines still run.
            Dim xmlDoc As New XmlDocument
            Dim nodeList As XmlNodeList
            Me.ListViewSummary.Items.Add("")
            Try
                xmlDoc.Load(AppDomain.CurrentDomain.BaseDirectory & "dx.xml")
            Catch ex As Exception

            End Try
            nodeList = xmlDoc.GetElementsByTagName("DisplayDevices")
            Dim lvitem As ListViewItem
            Dim values(2) As String
            Dim index As Integer
            Dim i As Integer
            Me.ListViewSummary.Items.Add("SOUND DEVICES")
            nodeList = xmlDoc.GetElementsByTagName("SoundDevice")

            ' The loop counts with index but reads with i. Both start at 0 and rise together.
            ' Without a SoundDevice in dx.xml, Item(0) is Nothing and the section stays empty.
            Try
                For index = 0 To nodeList.Item(0).ChildNodes.Count - 1

                    'to recover element of XmlNodeList using Item.method() with index
                    values(0) = nodeList(0).ChildNodes(i).Name
                    values(1) = nodeList(0).ChildNodes(i).InnerText
                    lvitem = New ListViewItem(values) ' adds values to new row
                    Me.ListViewSummary.Items.Add(lvitem)
                    i += 1
                Next
            Catch ex As Exception
            End Try
            Me.ListViewSummary.Items.Add("")
            ' Items.Add with a single string makes a row with only the first column filled, which
            ' is used here as a section heading.
            Me.ListViewSummary.Items.Add("SOUND CAPTURE DEVICES")
            nodeList = xmlDoc.GetElementsByTagName("SoundCaptureDevice")

            Try
                ' This loop reads the same way as the sound-device loop. A missing
                ' SoundCaptureDevice element ends only this section through its Catch, and rows
                ' already added stay.
                For i = 0 To nodeList.Item(0).ChildNodes.Count - 1

                    'to recover element of XmlNodeList using Item.method() with index
                    values(0) = nodeList(0).ChildNodes(i).Name
                    values(1) = nodeList(0).ChildNodes(i).InnerText
                    lvitem = New ListViewItem(values) ' adds values to new row
                    Me.ListViewSummary.Items.Add(lvitem)
                Next
            Catch ex As Exception
            End Try

        ElseIf Me.Tag = "6" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Display']")
        ElseIf Me.Tag = "8" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Input']/Category[@name='Keyboard']")
        ElseIf Me.Tag = "9" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Input']/Category[@name='Pointing Device']")
        ElseIf Me.Tag = "7" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Modem']")
        ElseIf Me.Tag = "10" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Network']/Category[@name='Adapter']")
        ElseIf Me.Tag = "11" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Network']/Category[@name='Protocol']")
        ElseIf Me.Tag = "12" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Network']/Category[@name='WinSock']")
        ElseIf Me.Tag = "13" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Storage']/Category[@name='Drives']")
        ElseIf Me.Tag = "14" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Storage']/Category[@name='Disks']")
        ElseIf Me.Tag = "15" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Ports']/Category[@name='Serial']")
        ElseIf Me.Tag = "16" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Ports']/Category[@name='Parallel']")
        ElseIf Me.Tag = "17" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Storage']/Category[@name='SCSI']")
        ElseIf Me.Tag = "18" Then
            LoadList("MsInfo/Category[@name='System Summary']/Category[@name='Components']/Category[@name='Storage']/Category[@name='IDE']")
        ElseIf Me.Tag = "19" Then
        ElseIf Me.Tag = "20" Then
        ElseIf Me.Tag = "21" Then

            Dim xmlDoc As New XmlDocument
            Try
                xmlDoc.Load(AppDomain.CurrentDomain.BaseDirectory & "dx.xml")
            Catch ex As Exception

            End Try
            Dim nodeList As XmlNodeList
            nodeList = xmlDoc.GetElementsByTagName("DisplayDevices")


            Dim values(1) As String
            Dim index As Integer
            Dim i As Integer = 0
            ' Each child of the first LogicalDisks element becomes a heading row with its name
            ' upper-cased, followed by one row per grandchild and then a blank separator row.
            nodeList = xmlDoc.GetElementsByTagName("LogicalDisks")
            Try
                For index = 0 To nodeList.Item(0).ChildNodes.Count - 1


                    'to recover element of XmlNodeList using Item.method() with index
                    values(0) = nodeList(0).ChildNodes(index).Name.ToUpper
                    ' The value is cleared because values still holds the previous drive's last
                    ' property; without this, the heading row would show that value.
                    values(1) = ""
                    Dim lvitem As ListViewItem = New ListViewItem(values) ' adds values to new row
                    Me.ListViewSummary.Items.Add(lvitem)

                    For i2 As Integer = 0 To nodeList.Item(0).ChildNodes(index).ChildNodes.Count - 1

                        ' With the per-property Try, a bad grandchild drops only its own row. An
                        ' error outside it, such as no LogicalDisks element, ends the whole list
                        ' through the outer Catch.
                        Try

                            'to recover element of XmlNodeList using Item.method() with index
                            values(0) = nodeList(0).ChildNodes.Item(index).ChildNodes.Item(i2).Name
                            values(1) = nodeList(0).ChildNodes.Item(index).ChildNodes.Item(i2).InnerText
                            Dim lvitem1 As ListViewItem = New ListViewItem(values) ' adds values to new row
                            Me.ListViewSummary.Items.Add(lvitem1)
                        Catch ex As Exception
                        End Try
                    Next

                    Me.ListViewSummary.Items.Add("")

                Next


            Catch ex As Exception
            End Try


        End If

    End Sub
    ''' <summary>
    ''' Reads the first node matched by the XPath in strNodes from sys.po and adds one row per
    ''' child, taking the CDATA text of the child's Item and Value elements as in Tag 1. Up to 50
    ''' children are read. The first child that is missing or lacks those elements ends the list,
    ''' and all errors are swallowed, so the caller continues normally.
    ''' </summary>
    Private Sub LoadList(ByVal strNodes As String)
        Try
            Dim xmlDoc As New XmlDocument
            Try
                xmlDoc.Load(AppDomain.CurrentDomain.BaseDirectory & "sys.po")
            Catch ex As Exception
                ' The form is closed on a missing file, as in Load, but the method goes on. The
                ' SelectNodes lookup then finds no match, and the loop ends at once through its
                ' Catch.
                If ex.Message.IndexOf("Could not find file") > -1 Then
                    Me.Close()
                End If
            End Try
            Dim nodeList As XmlNodeList = xmlDoc.SelectNodes(strNodes)
            Dim lvitem As ListViewItem
            Dim ValueLine As String = ""
            Dim ItemLine As String = ""
            Dim values(3) As String
            Dim index As Integer
            Dim i As Integer = 0
            Try
                ' The cap here is 50 rows, double the 26 used by the inline sections in Load.
                For index = 0 To 49
                    'to recover element of XmlNodeList using Item.method() with index
                    ItemLine = nodeList(0).ChildNodes(i).Item("Item").InnerXml
                    values(0) = ItemLine.Substring(9, ItemLine.IndexOf("]]>") - 9)

                    ValueLine = nodeList(0).ChildNodes(i).Item("Value").InnerXml
                    values(1) = ValueLine.Substring(9, ValueLine.IndexOf("]]>") - 9)
                    lvitem = New ListViewItem(values) ' adds values to new row
                    Me.ListViewSummary.Items.Add(lvitem)
                    i += 1
                Next
            Catch ex As Exception
            End Try

        Catch ex As Exception
            'ignore any error
        End Try
    End Sub

    ''' <summary>
    ''' Closing is done through a label click handler rather than a button.
    ''' </summary>
    Private Sub lblClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblClose.Click
        Me.Close()
    End Sub

End Class
