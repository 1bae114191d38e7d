' Lets the user pick an XML settings file and copies its contents onto the form: drive mappings,
' network settings, media shares, bookmarks, file-type lists and single-value options. The file is
' scanned as plain text one line at a time, not with an XML parser, so each element must sit on
' its own line, as in "<url>value</url>". Shares and bookmarks become rows in data tables, while
' the rest set check boxes, text boxes and combo boxes. Nested section loops share one reader and
' one current line, so each loop hands the line it stopped on to the tests after it.
Option Strict Off
Option Explicit On
Imports DevPower.ComponentModel.WebVersioning
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Management
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.DateAndTime
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Does nothing when the dialog is cancelled. Otherwise it empties the five tables, unticks the
    ''' lists, and then fills them from the chosen file. Lines that match none of the tests below
    ''' are skipped. If an exception stops the read, it is shown in a message box, and the rows and
    ''' controls set up to that point stay as they are.
    ''' </summary>
    Public Sub LoadXML()
        Dim line As String
        ' These hold the name, url and cache size of the music share being read. They are reset to
        ' empty after each row, so a later share that omits a tag does not inherit the previous
        ' share's value; the video, picture, app and bookmark variables below follow the same
        ' rule.
        Dim cache, urlTemp, nameTemp As String
        Dim videoCache, videoUrl, videoName As String
        Dim pictureCache, pictureUrl, pictureName As String
        Dim appName, appUrl As String
        Dim bookmarkName, path As String
        Dim extensions As String
        Dim MyRow As DataRow
        ' Declared without a type, these are Object under Option Strict Off. Each one only carries
        ' the text of one setting from its line to its control.
        Dim map, dashboard, shutdowntime, sensitivity, xnsbuffer, resolution, language, subtitleencoding, usettfuifont, screensaver, snapstreamserver, snapstreamuser, precache, scrollysuffix, shoutcasttimeout, recordingpath, autolaunchxbox, autolaunchdvd, autolaunchcdda
        Dim address, subnet, gateway, nameserver, playlists, thumbnails, bookmarks, imdb, home

        Dim openFileDialog1 As New OpenFileDialog()

        ' Only .xml files are offered. RestoreDirectory puts the process's current directory back
        ' after the dialog closes, so picking a file here does not move where relative paths
        ' resolve later.
        openFileDialog1.DefaultExt = ".xml"
        openFileDialog1.Filter = "xml (*.xml)|*.xml;*.xml"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The tables are emptied and every drive and file type unticked once a file is picked,
            ' so loading a second file does not append to the rows of the first, the form shows
            ' only the file's drives and extensions, and a cancelled dialog changes nothing.
            DTMusic.Clear()
            DTPictures.Clear()
            DTVideo.Clear()
            DTApps.Clear()
            DTBookmarks.Clear()
            ' clbMap needs at least seven items, chlbMusic and chlbPictures ten, and chlbvideos
            ' twenty-one, matching the highest index that the tests below tick. These calls run
            ' before the Try, so a shorter list raises its error outside the message box below.
            For i As Integer = 0 To 6
                clbMap.SetItemChecked(i, False)
            Next
            For i As Integer = 0 To 9
                chlbMusic.SetItemChecked(i, False)
                chlbPictures.SetItemChecked(i, False)
            Next
            For i As Integer = 0 To 20
                chlbvideos.SetItemChecked(i, False)
            Next


            ' This is declared before the Try so that the Finally block can reach it. It stays
            ' Nothing if the StreamReader constructor fails, for example on a missing or locked
            ' file.
            Dim objReader As System.IO.StreamReader
            Try
                ' The form shows the wait cursor for the whole read. Finally puts the default
                ' cursor back whether the load succeeds or fails.
                Cursor = Cursors.WaitCursor

            ' StreamReader opens the chosen file for reading. It detects the encoding from a byte
            ' order mark and otherwise reads it as UTF-8.
            objReader = New System.IO.StreamReader(openFileDialog1.FileName)

            ' Each pass reads one line and runs it through every test below, in order. A section
            ' block consumes lines up to its own closing tag. That closing tag then matches
            ' nothing further down. Reading stops at the "</configuration>" line, or at the end of
            ' a file that lacks it, where every section loop below stops too.
            Do
                ' This is the only read made by the outer loop. Every section loop below advances
                ' the same reader, so the line a section stops on is the line the remaining tests
                ' in this pass see.
                line = objReader.ReadLine
                ' Lowercasing the whole line makes every tag test case-insensitive. It also
                ' lowercases every value taken from the line, such as paths, names and addresses,
                ' before that value reaches the form.
                line = LCase(Replace(Trim(line), vbTab, ""))

                ' Drive mappings are a run of consecutive <map> lines, each holding a drive and a
                ' partition joined by a comma. The inner loop keeps reading while lines start with
                ' <map>, so the first line that does not is passed on to the tests below instead
                ' of being lost.
                If LCase(Strings.Left(Trim(line), 5)) = "<map>" Then
                    Do While LCase(Strings.Left(Trim(line), 5)) = "<map>"
                        ' The value must equal one of the seven strings exactly, with no spaces
                        ' around the comma. For example, "<map>e:,harddisk0\partition1</map>"
                        ' becomes "e:,harddisk0\partition1" and ticks item 2, while any other
                        ' value ticks nothing.
                        map = LCase(Trim(line))
                        map = Replace(map, "<map>", "")
                        map = Replace(map, "</map>", "")

                        If map = "c:,harddisk0\partition2" Then clbMap.SetItemChecked(0, True)
                        If map = "d:,harddisk0\partition0" Then clbMap.SetItemChecked(1, True)
                        If map = "e:,harddisk0\partition1" Then clbMap.SetItemChecked(2, True)
                        If map = "f:,harddisk0\partition6" Then clbMap.SetItemChecked(3, True)
                        If map = "x:,harddisk0\partition3" Then clbMap.SetItemChecked(4, True)
                        If map = "y:,harddisk0\partition4" Then clbMap.SetItemChecked(5, True)
                        If map = "z:,harddisk0\partition5" Then clbMap.SetItemChecked(6, True)
                        ' Reading here rather than at the top of the outer loop is what ends the
                        ' run: the While condition sees the next line before any later test does.
                        line = objReader.ReadLine
                        line = LCase(Replace(Trim(line), vbTab, ""))
                    Loop
                End If


                ' The local block examines the <local> line itself first, then every line until
                ' one starting with </local> or the end of the file. Every tag test inside runs on
                ' each line, and a line matches at most one of them, because the tags differ
                ' within the length compared.
                If LCase(Strings.Left(Trim(line), 7)) = "<local>" Then
                    Do While LCase(Strings.Left(Trim(line), 8)) <> "</local>" And Not objReader.EndOfStream
                        ' A plain network tag ticks ckIP and a starred one unticks it, and both
                        ' forms fill the text box. ckIP therefore reflects whichever of address,
                        ' subnet and gateway came last; an <address> line followed by a <subnet*>
                        ' line leaves it unticked.
                        If LCase(Strings.Left(Trim(line), 9)) = "<address>" Then
                            ckIP.Checked = True
                            address = Trim(line)
                            address = Replace(address, "<address>", "")
                            address = Replace(address, "</address>", "")

                            txtaddress.Text = address
                        End If

                        ' Comparing ten characters separates the starred form from the plain one.
                        ' The first nine characters of "<address*>" are "<address*", which never
                        ' equal "<address>", so this test and the one above never both fire for
                        ' one line.
                        If Strings.Left(line, 10) = "<address*>" Then
                            ckIP.Checked = False
                            address = Trim(line)
                            address = Replace(address, "<address*>", "")
                            address = Replace(address, "</address*>", "")

                            txtaddress.Text = address
                        End If


                        If Strings.Left(line, 8) = "<subnet>" Then
                            ckIP.Checked = True
                            subnet = Trim(line)
                            subnet = Replace(subnet, "<subnet>", "")
                            subnet = Replace(subnet, "</subnet>", "")

                            txtSubnet.Text = subnet
                        End If

                        If Strings.Left(line, 9) = "<subnet*>" Then
                            ckIP.Checked = False
                            subnet = Trim(line)
                            subnet = Replace(subnet, "<subnet*>", "")
                            subnet = Replace(subnet, "</subnet*>", "")

                            txtSubnet.Text = subnet
                        End If


                        If Strings.Left(line, 9) = "<gateway>" Then
                            ckIP.Checked = True
                            gateway = Trim(line)
                            gateway = Replace(gateway, "<gateway>", "")
                            gateway = Replace(gateway, "</gateway>", "")

                            txtGateway.Text = gateway
                        End If

                        If Strings.Left(line, 10) = "<gateway*>" Then
                            ckIP.Checked = False
                            gateway = Trim(line)
                            gateway = Replace(gateway, "<gateway*>", "")
                            gateway = Replace(gateway, "</gateway*>", "")

                            txtGateway.Text = gateway
                        End If


                        ' The name server and the path settings below do not touch ckIP.
                        If Strings.Left(line, 12) = "<nameserver>" Then
                            nameserver = Trim(line)
                            nameserver = Replace(nameserver, "<nameserver>", "")
                            nameserver = Replace(nameserver, "</nameserver>", "")

                            txtnameserver.Text = nameserver
                        End If


                        ' Playlists, thumbnails, bookmarks, imdb and home are only read inside the
                        ' local block. A line with one of these tags anywhere else matches no test
                        ' and is skipped.
                        If Strings.Left(line, 11) = "<playlists>" Then
                            playlists = Trim(line)
                            playlists = Replace(playlists, "<playlists>", "")
                            playlists = Replace(playlists, "</playlists>", "")

                            txtplaylists.Text = playlists
                        End If

                        If Strings.Left(line, 12) = "<thumbnails>" Then
                            thumbnails = Trim(line)
                            thumbnails = Replace(thumbnails, "<thumbnails>", "")
                            thumbnails = Replace(thumbnails, "</thumbnails>", "")

                            txtthumbnails.Text = thumbnails
                        End If

                        If Strings.Left(line, 11) = "<bookmarks>" Then
                            bookmarks = Trim(line)
                            bookmarks = Replace(bookmarks, "<bookmarks>", "")
                            bookmarks = Replace(bookmarks, "</bookmarks>", "")

                            txtbookmarks.Text = bookmarks
                        End If

                        If Strings.Left(line, 6) = "<imdb>" Then
                            imdb = Trim(line)
                            imdb = Replace(imdb, "<imdb>", "")
                            imdb = Replace(imdb, "</imdb>", "")

                            txtIMDB.Text = imdb
                        End If

                        If Strings.Left(line, 6) = "<home>" Then
                            home = Trim(line)
                            home = Replace(home, "<home>", "")
                            home = Replace(home, "</home>", "")

                            txthome.Text = home
                        End If


                        ' The next line is read at the end of the body so that the condition tests
                        ' it before it is handled. When this read takes the last line of the file,
                        ' EndOfStream becomes true and the loop exits without handling that line
                        ' here, which leaves it to the top-level tests below.
                        line = objReader.ReadLine
                        line = LCase(Replace(Trim(line), vbTab, ""))
                    Loop
                End If

                ' The section opener must equal the whole line. The "<music>" lines inside the
                ' extensions block carry a value after the tag, so they never match here.
                If line = "<music>" Then
                    For i As Integer = 0 To 9
                        chlbMusic.SetItemCheckState(i, CheckState.Unchecked)
                    Next
                    ' Lines between shares are read and ignored unless they are exactly "<share>".
                    ' The loop ends on "</music>" or at the end of the file, and the closing line
                    ' then matches none of the later tests.
                    Do While line <> "</music>" And Not objReader.EndOfStream
                        line = objReader.ReadLine
                        line = LCase(Replace(Trim(line), vbTab, ""))

                        ' Inside a share, each name, url or cachesize line replaces the value held
                        ' so far, so a repeated tag keeps its last value. The row is written only
                        ' when "</share>" arrives, so a share cut off by the end of the file adds
                        ' nothing.
                        If line = "<share>" Then
                            Do While LCase(Trim(line)) <> "</share>" And Not objReader.EndOfStream
                                line = objReader.ReadLine
                                line = LCase(Replace(Trim(line), vbTab, ""))
                                If Strings.Left(line, 6) = "<name>" Then
                                    ' The tags are removed with Replace rather than by position,
                                    ' so "<name>rock</name>" yields "rock". Any text after the
                                    ' closing tag stays in the value.
                                    nameTemp = Replace(Trim(line), vbTab, "")
                                    nameTemp = Replace(nameTemp, "<name>", "")
                                    nameTemp = Replace(nameTemp, "</name>", "")
                                End If
                                If Strings.Left(line, 5) = "<url>" Then
                                    urlTemp = Replace(Trim(line), vbTab, "")
                                    urlTemp = Replace(urlTemp, "<url>", "")
                                    urlTemp = Replace(urlTemp, "</url>", "")
                                End If
                                If Strings.Left(line, 11) = "<cachesize>" Then
                                    cache = Replace(Trim(line), vbTab, "")
                                    cache = Replace(cache, "<cachesize>", "")
                                    cache = Replace(cache, "</cachesize>", "")
                                End If
                                If line = "</share>" Then
                                    ' The row is built from DTMusic but added through DSConfig's
                                    ' "Music" table. Rows.Add rejects a row created by a different
                                    ' table, so the two names must refer to the same table object.
                                    MyRow = DTMusic.NewRow
                                    MyRow.Item("name") = nameTemp
                                    MyRow.Item("url") = urlTemp
                                    MyRow.Item("cache size") = cache
                                    DSConfig.Tables("Music").Rows.Add(MyRow)
                                    ' Resetting to empty keeps the next share from reusing these
                                    ' values for any tag it lacks.
                                    nameTemp = ""
                                    urlTemp = ""
                                    cache = ""

                                End If
                            Loop
                        End If
                    Loop
                End If
                ' Video shares use the same layout as music shares. The loops differ: the
                ' post-test loop below reads the line after "<share>" first and stops right after
                ' handling "</share>".
                If line = "<videos>" Then
                    For i As Integer = 0 To 20
                        chlbvideos.SetItemCheckState(i, CheckState.Unchecked)
                    Next
                    ' Opening the section unticks the video types again. Any extensions block that
                    ' comes later in the file then ticks them afresh.
                    Do While line <> "</videos>" And Not objReader.EndOfStream
                        line = objReader.ReadLine
                        line = LCase(Replace(Trim(line), vbTab, ""))

                        If line = "<share>" Then
                            Do
                                line = objReader.ReadLine
                                line = LCase(Replace(Trim(line), vbTab, ""))
                                If Strings.Left(line, 6) = "<name>" Then
                                    videoName = Replace(Trim(line), vbTab, "")
                                    videoName = Replace(videoName, "<name>", "")
                                    videoName = Replace(videoName, "</name>", "")
                                End If
                                If Strings.Left(line, 5) = "<url>" Then
                                    videoUrl = Replace(Trim(line), vbTab, "")
                                    videoUrl = Replace(videoUrl, "<url>", "")
                                    videoUrl = Replace(videoUrl, "</url>", "")
                                End If
                                If Strings.Left(line, 11) = "<cachesize>" Then
                                    videoCache = Replace(Trim(line), vbTab, "")
                                    videoCache = Replace(videoCache, "<cachesize>", "")
                                    videoCache = Replace(videoCache, "</cachesize>", "")
                                End If
                                If line = "</share>" Then
                                    MyRow = DTVideo.NewRow
                                    MyRow.Item("name") = videoName
                                    MyRow.Item("url") = videoUrl
                                    MyRow.Item("cache size") = videoCache
                                    ' Table lookup by name ignores case unless two tables differ
                                    ' only in case. The capitalisation written here therefore need
                                    ' not match the table's own.
                                    DSConfig.Tables("Videos").Rows.Add(MyRow)
                                    videoName = ""
                                    videoUrl = ""
                                    videoCache = ""

                                End If
                            Loop Until line = "</share>" Or objReader.EndOfStream
                        End If


                    Loop
                End If

                ' Picture shares are read the same way as video shares, into the "pictures" table,
                ' with their own set of variables.
                If line = "<pictures>" Then
                    For i As Integer = 0 To 9
                        chlbPictures.SetItemCheckState(i, CheckState.Unchecked)

                    Next
                    Do While line <> "</pictures>" And Not objReader.EndOfStream
                        line = objReader.ReadLine
                        line = LCase(Replace(Trim(line), vbTab, ""))

                        If line = "<share>" Then
                            Do
                                line = objReader.ReadLine
                                line = LCase(Replace(Trim(line), vbTab, ""))
                                If Strings.Left(line, 6) = "<name>" Then
                                    pictureName = Replace(Trim(line), vbTab, "")
                                    pictureName = Replace(pictureName, "<name>", "")
                                    pictureName = Replace(pictureName, "</name>", "")
                                End If
                                If Strings.Left(line, 5) = "<url>" Then
                                    pictureUrl = Replace(Trim(line), vbTab, "")
                                    pictureUrl = Replace(pictureUrl, "<url>", "")
                                    pictureUrl = Replace(pictureUrl, "</url>", "")
                                End If

                                If Strings.Left(line, 11) = "<cachesize>" Then
                                    pictureCache = Replace(Trim(line), vbTab, "")
                                    pictureCache = Replace(pictureCache, "<cachesize>", "")
                                    pictureCache = Replace(pictureCache, "</cachesize>", "")
                                End If
                                If line = "</share>" Then
                                    MyRow = DTPictures.NewRow
                                    MyRow.Item("name") = pictureName
                                    MyRow.Item("url") = pictureUrl
                                    MyRow.Item("cache size") = pictureCache
                                    ' As with music, the row is created by DTPictures and added
                                    ' through DSConfig's table. Rows.Add accepts it only if both
                                    ' names refer to the same table.
                                    DSConfig.Tables("pictures").Rows.Add(MyRow)
                                    pictureName = ""
                                    pictureUrl = ""
                                    pictureCache = ""

                                End If
                            Loop Until line = "</share>" Or objReader.EndOfStream
                        End If
                    Loop
                End If


                ' Application shares carry only a name and a url. Any cachesize line inside an app
                ' share matches nothing and is skipped.
                If line = "<apps>" Then
                    Do While line <> "</apps>" And Not objReader.EndOfStream
                        line = objReader.ReadLine
                        line = LCase(Replace(Trim(line), vbTab, ""))
                        If line = "<share>" Then
                            Do
                                line = objReader.ReadLine
                                line = LCase(Replace(Trim(line), vbTab, ""))
                                If Strings.Left(line, 6) = "<name>" Then
                                    appName = Replace(Trim(line), vbTab, "")
                                    appName = Replace(appName, "<name>", "")
                                    appName = Replace(appName, "</name>", "")
                                End If
                                If Strings.Left(line, 5) = "<url>" Then
                                    appUrl = Replace(Trim(line), vbTab, "")
                                    appUrl = Replace(appUrl, "<url>", "")
                                    appUrl = Replace(appUrl, "</url>", "")
                                End If
                                ' The row is written on the closing tag and both values are reset,
                                ' so an app that lacks a url gets an empty one rather than the
                                ' previous app's.
                                If line = "</share>" Then
                                    MyRow = DTApps.NewRow
                                    MyRow.Item("name") = appName
                                    MyRow.Item("url") = appUrl
                                    DSConfig.Tables("apps").Rows.Add(MyRow)
                                    appName = ""
                                    appUrl = ""
                                End If
                            Loop Until line = "</share>" Or objReader.EndOfStream

                        End If

                    Loop

                End If

                ' Bookmarks sit inside the applications section, each between "<bookmark>" and
                ' "</bookmark>". This exact test does not collide with the "<bookmarks>" prefix
                ' test, because that one runs only inside the local block.
                If LCase(Trim(line)) = "<applications>" Then
                    Do While LCase(Trim(line)) <> "</applications>" And Not objReader.EndOfStream
                        line = objReader.ReadLine
                        line = LCase(Replace(Trim(line), vbTab, ""))
                        If line = "<bookmark>" Then
                            Do
                                line = objReader.ReadLine
                                line = LCase(Replace(Trim(line), vbTab, ""))
                                If Strings.Left(line, 6) = "<name>" Then
                                    bookmarkName = Replace(Trim(line), vbTab, "")
                                    bookmarkName = Replace(bookmarkName, "<name>", "")
                                    bookmarkName = Replace(bookmarkName, "</name>", "")
                                End If
                                If Strings.Left(line, 6) = "<path>" Then
                                    path = Replace(Trim(line), vbTab, "")
                                    path = Replace(path, "<path>", "")
                                    path = Replace(path, "</path>", "")
                                End If

                                If line = "</bookmark>" Then
                                    MyRow = DTBookmarks.NewRow
                                    MyRow.Item("name") = bookmarkName
                                    ' Column lookup by name also ignores case when no other column
                                    ' differs only in case, so "Path" and "name" find their
                                    ' columns either way.
                                    MyRow.Item("Path") = path
                                    DSConfig.Tables("bookmarks").Rows.Add(MyRow)
                                    bookmarkName = ""
                                    path = ""
                                End If

                            Loop Until line = "</bookmark>" Or objReader.EndOfStream
                        End If
                    Loop
                End If


                ' The extensions block starts with a read, so nothing on the "<extensions>" line
                ' itself is used. Its music, videos and pictures lines may come in any order, and
                ' any of them may be missing, because the loop stops only on "</extensions>" or at
                ' the end of the file.
                If LCase(Strings.Left(Trim(line), 12)) = "<extensions>" Then
                    Do
                        line = objReader.ReadLine
                        line = LCase(Replace(Trim(line), vbTab, ""))
                        ' Only the tags are removed, so "<music>mp3|wma</music>" leaves "mp3|wma".
                        ' IndexOf then finds mp3 at 0 and wma at 4, which ticks items 8 and 6, and
                        ' no other music type.
                        If Strings.Left(line, 7) = "<music>" Then
                            extensions = Replace(Trim(line), vbTab, "")
                            extensions = Replace(extensions, "<music>", "")
                            extensions = Replace(extensions, "</music>", "")
                            ' IndexOf gives -1 when the text is absent. Under Option Strict Off
                            ' the string "-1" is converted to a number before the comparison, so a
                            ' match at any position, including 0, checks the box. The match is on
                            ' a plain substring, not on whole extensions. Boxes are only set here,
                            ' never cleared. The clearing happens when the file is picked and
                            ' again when the music, videos or pictures share section opens.
                            If extensions.IndexOf("nfo") > "-1" Then chlbMusic.SetItemChecked(0, True)
                            If extensions.IndexOf("pls") > "-1" Then chlbMusic.SetItemChecked(1, True)
                            If extensions.IndexOf("rm") > "-1" Then chlbMusic.SetItemChecked(2, True)
                            If extensions.IndexOf("sc") > "-1" Then chlbMusic.SetItemChecked(3, True)
                            If extensions.IndexOf("mpa") > "-1" Then chlbMusic.SetItemChecked(4, True)
                            If extensions.IndexOf("wav") > "-1" Then chlbMusic.SetItemChecked(5, True)
                            If extensions.IndexOf("wma") > "-1" Then chlbMusic.SetItemChecked(6, True)
                            If extensions.IndexOf("ogg") > "-1" Then chlbMusic.SetItemChecked(7, True)
                            If extensions.IndexOf("mp3") > "-1" Then chlbMusic.SetItemChecked(8, True)
                            If extensions.IndexOf("m3u") > "-1" Then chlbMusic.SetItemChecked(9, True)
                        End If
                        ' For "avi|mpeg", avi is found at 0 and mpeg at 4, which ticks items 15
                        ' and 20. "mpg" is not a substring of "mpeg", so item 19 is left as it
                        ' was.
                        If Strings.Left(line, 8) = "<videos>" Then
                            extensions = Replace(Trim(line), vbTab, "")
                            extensions = Replace(extensions, "<videos>", "")
                            extensions = Replace(extensions, "</videos>", "")
                            If extensions.IndexOf("nfo") > "-1" Then chlbvideos.SetItemChecked(0, True)
                            If extensions.IndexOf("rm") > "-1" Then chlbvideos.SetItemChecked(1, True)
                            If extensions.IndexOf("mp3") > "-1" Then chlbvideos.SetItemChecked(2, True)
                            If extensions.IndexOf("m3u") > "-1" Then chlbvideos.SetItemChecked(3, True)
                            If extensions.IndexOf("ifo") > "-1" Then chlbvideos.SetItemChecked(4, True)
                            If extensions.IndexOf("mov") > "-1" Then chlbvideos.SetItemChecked(5, True)
                            If extensions.IndexOf("qt") > "-1" Then chlbvideos.SetItemChecked(6, True)
                            If extensions.IndexOf("divx") > "-1" Then chlbvideos.SetItemChecked(7, True)
                            If extensions.IndexOf("vob") > "-1" Then chlbvideos.SetItemChecked(8, True)
                            If extensions.IndexOf("pva") > "-1" Then chlbvideos.SetItemChecked(9, True)
                            If extensions.IndexOf("wmv") > "-1" Then chlbvideos.SetItemChecked(10, True)
                            If extensions.IndexOf("asf") > "-1" Then chlbvideos.SetItemChecked(11, True)
                            If extensions.IndexOf("asx") > "-1" Then chlbvideos.SetItemChecked(12, True)
                            If extensions.IndexOf("ogm") > "-1" Then chlbvideos.SetItemChecked(13, True)
                            If extensions.IndexOf("m2v") > "-1" Then chlbvideos.SetItemChecked(14, True)
                            If extensions.IndexOf("avi") > "-1" Then chlbvideos.SetItemChecked(15, True)
                            If extensions.IndexOf("bin") > "-1" Then chlbvideos.SetItemChecked(16, True)
                            If extensions.IndexOf("dat") > "-1" Then chlbvideos.SetItemChecked(17, True)
                            If extensions.IndexOf("mp2") > "-1" Then chlbvideos.SetItemChecked(18, True)
                            If extensions.IndexOf("mpg") > "-1" Then chlbvideos.SetItemChecked(19, True)
                            If extensions.IndexOf("mpeg") > "-1" Then chlbvideos.SetItemChecked(20, True)
                        End If
                        ' For "jpg|jpeg", jpg is found at 0 and jpeg at 4, which ticks items 1 and
                        ' 2. A list holding only "jpeg" ticks item 2 alone, since "jpg" does not
                        ' occur inside it.
                        If Strings.Left(line, 10) = "<pictures>" Then
                            extensions = Replace(Trim(line), vbTab, "")
                            extensions = Replace(extensions, "<pictures>", "")
                            extensions = Replace(extensions, "</pictures>", "")
                            If extensions.IndexOf("png") > "-1" Then chlbPictures.SetItemChecked(0, True)
                            If extensions.IndexOf("jpg") > "-1" Then chlbPictures.SetItemChecked(1, True)
                            If extensions.IndexOf("jpeg") > "-1" Then chlbPictures.SetItemChecked(2, True)
                            If extensions.IndexOf("bmp") > "-1" Then chlbPictures.SetItemChecked(3, True)
                            If extensions.IndexOf("gif") > "-1" Then chlbPictures.SetItemChecked(4, True)
                            If extensions.IndexOf("ico") > "-1" Then chlbPictures.SetItemChecked(5, True)
                            ' The trailing bar keeps "tiff" from also checking the "tif" box. One is
                            ' added to the list so that "tif" is also found last.
                            If (extensions & "|").IndexOf("tif|") > "-1" Then chlbPictures.SetItemChecked(6, True)
                            ' For "tif|tiff", the padded text "tif|tiff|" holds "tif|" at 0 and
                            ' the plain text holds "tiff" at 4, so items 6 and 7 are both ticked.
                            If extensions.IndexOf("tiff") > "-1" Then chlbPictures.SetItemChecked(7, True)
                            If extensions.IndexOf("tga") > "-1" Then chlbPictures.SetItemChecked(8, True)
                            If extensions.IndexOf("pcx") > "-1" Then chlbPictures.SetItemChecked(9, True)
                        End If
                    Loop Until line = "</extensions>" Or objReader.EndOfStream
                End If


                ' The single-value settings from here to the end are tested on every pass, outside
                ' any section. Each can appear anywhere except on a line a section loop has
                ' already consumed. A repeated tag overwrites the earlier value.
                If LCase(Strings.Left(Trim(line), 11)) = "<dashboard>" Then
                    dashboard = Replace(Trim(line), vbTab, "")
                    dashboard = Replace(dashboard, "<dashboard>", "")
                    dashboard = Replace(dashboard, "</dashboard>", "")
                    txtdashboard.Text = dashboard
                End If

                ' The text between the tags is copied as is, with no range or format check. A
                ' non-numeric time therefore reaches the text box unchanged.
                If LCase(Strings.Left(Trim(line), 14)) = "<shutdowntime>" Then
                    shutdowntime = Replace(Trim(line), vbTab, "")
                    shutdowntime = Replace(shutdowntime, "<shutdowntime>", "")
                    shutdowntime = Replace(shutdowntime, "</shutdowntime>", "")
                    txtshutdowntime.Text = shutdowntime
                End If

                If LCase(Strings.Left(Trim(line), 13)) = "<sensitivity>" Then
                    sensitivity = Replace(Trim(line), vbTab, "")
                    sensitivity = Replace(sensitivity, "<sensitivity>", "")
                    sensitivity = Replace(sensitivity, "</sensitivity>", "")
                    txtsensitivity.Text = sensitivity
                End If

                If LCase(Strings.Left(Trim(line), 11)) = "<xnsbuffer>" Then
                    xnsbuffer = Replace(Trim(line), vbTab, "")
                    xnsbuffer = Replace(xnsbuffer, "<xnsbuffer>", "")
                    xnsbuffer = Replace(xnsbuffer, "</xnsbuffer>", "")
                    txtxnsbuffer.Text = xnsbuffer
                End If

                ' Unlike the text settings, resolution is only applied through the combo box. The
                ' raw value is never shown, so a number outside the known set has no visible
                ' effect.
                If LCase(Strings.Left(Trim(line), 12)) = "<resolution>" Then
                    resolution = Replace(Trim(line), vbTab, "")
                    resolution = Replace(resolution, "<resolution>", "")
                    resolution = Replace(resolution, "</resolution>", "")
                    ' Val turns the text into a number, and an empty or non-numeric value gives 0.
                    ' File values 1 to 7 select combo indexes 0 to 6, so
                    ' "<resolution>3</resolution>" selects index 2. Any other number leaves the
                    ' current selection unchanged.
                    Select Case Val(resolution)
                        Case 1
                            cmbScreen.SelectedIndex = 0
                        Case 2
                            cmbScreen.SelectedIndex = 1
                        Case 3
                            cmbScreen.SelectedIndex = 2
                        Case 4
                            cmbScreen.SelectedIndex = 3
                        Case 5
                            cmbScreen.SelectedIndex = 4
                        Case 6
                            cmbScreen.SelectedIndex = 5
                        Case 7
                            cmbScreen.SelectedIndex = 6
                    End Select
                End If

                ' A plain <language> tag ticks cklang and a starred one unticks it; both use the
                ' same code table. The codes are not consecutive: 1 to 6 give indexes 0 to 5, 9
                ' and 10 give 6 and 7, and 20 to 27 give 8 to 15. Then 30 and 31 give 16 and 17,
                ' 41, 42, 44 and 45 give 18 to 21, and 51, 54 and 55 give 22 to 24.
                If LCase(Strings.Left(Trim(line), 10)) = "<language>" Then
                    cklang.Checked = True
                    language = Replace(Trim(line), vbTab, "")
                    language = Replace(language, "<language>", "")
                    language = Replace(language, "</language>", "")
                    ' For example, "<language>22</language>" gives Val 22 and index 10. A code
                    ' outside the table, or an empty or non-numeric value (for which Val gives 0),
                    ' leaves the selection as it was, although cklang has already been ticked
                    ' above.
                    Select Case Val(language)
                        Case 1
                            cmblanguage.SelectedIndex = 0
                        Case 2
                            cmblanguage.SelectedIndex = 1
                        Case 3
                            cmblanguage.SelectedIndex = 2
                        Case 4
                            cmblanguage.SelectedIndex = 3
                        Case 5
                            cmblanguage.SelectedIndex = 4
                        Case 6
                            cmblanguage.SelectedIndex = 5
                        Case 9
                            cmblanguage.SelectedIndex = 6
                        Case 10
                            cmblanguage.SelectedIndex = 7
                        Case 20
                            cmblanguage.SelectedIndex = 8
                        Case 21
                            cmblanguage.SelectedIndex = 9
                        Case 22
                            cmblanguage.SelectedIndex = 10
                        Case 23
                            cmblanguage.SelectedIndex = 11
                        Case 24
                            cmblanguage.SelectedIndex = 12
                        Case 25
                            cmblanguage.SelectedIndex = 13
                        Case 26
                            cmblanguage.SelectedIndex = 14
                        Case 27
                            cmblanguage.SelectedIndex = 15
                        Case 30
                            cmblanguage.SelectedIndex = 16
                        Case 31
                            cmblanguage.SelectedIndex = 17
                        Case 41
                            cmblanguage.SelectedIndex = 18
                        Case 42
                            cmblanguage.SelectedIndex = 19
                        Case 44
                            cmblanguage.SelectedIndex = 20
                        Case 45
                            cmblanguage.SelectedIndex = 21
                        Case 51
                            cmblanguage.SelectedIndex = 22
                        Case 54
                            cmblanguage.SelectedIndex = 23
                        Case 55
                            cmblanguage.SelectedIndex = 24
                    End Select
                End If

                ' The plain test compares ten characters, where the tenth is ">" for the plain tag
                ' and "*" for this one. This test compares eleven, so at most one of the two runs
                ' for a given line.
                If LCase(Strings.Left(Trim(line), 11)) = "<language*>" Then
                    cklang.Checked = False
                    language = Replace(Trim(line), vbTab, "")
                    language = Replace(language, "<language*>", "")
                    language = Replace(language, "</language*>", "")
                    ' This table must stay identical to the one above, so that a starred and a
                    ' plain tag with the same code pick the same entry.
                    Select Case Val(language)
                        Case 1
                            cmblanguage.SelectedIndex = 0
                        Case 2
                            cmblanguage.SelectedIndex = 1
                        Case 3
                            cmblanguage.SelectedIndex = 2
                        Case 4
                            cmblanguage.SelectedIndex = 3
                        Case 5
                            cmblanguage.SelectedIndex = 4
                        Case 6
                            cmblanguage.SelectedIndex = 5
                        Case 9
                            cmblanguage.SelectedIndex = 6
                        Case 10
                            cmblanguage.SelectedIndex = 7
                        Case 20
                            cmblanguage.SelectedIndex = 8
                        Case 21
                            cmblanguage.SelectedIndex = 9
                        Case 22
                            cmblanguage.SelectedIndex = 10
                        Case 23
                            cmblanguage.SelectedIndex = 11
                        Case 24
                            cmblanguage.SelectedIndex = 12
                        Case 25
                            cmblanguage.SelectedIndex = 13
                        Case 26
                            cmblanguage.SelectedIndex = 14
                        Case 27
                            cmblanguage.SelectedIndex = 15
                        Case 30
                            cmblanguage.SelectedIndex = 16
                        Case 31
                            cmblanguage.SelectedIndex = 17
                        Case 41
                            cmblanguage.SelectedIndex = 18
                        Case 42
                            cmblanguage.SelectedIndex = 19
                        Case 44
                            cmblanguage.SelectedIndex = 20
                        Case 45
                            cmblanguage.SelectedIndex = 21
                        Case 51
                            cmblanguage.SelectedIndex = 22
                        Case 54
                            cmblanguage.SelectedIndex = 23
                        Case 55
                            cmblanguage.SelectedIndex = 24
                    End Select
                End If

                If LCase(Strings.Left(Trim(line), 18)) = "<subtitleencoding>" Then
                    subtitleencoding = Replace(Trim(line), vbTab, "")
                    subtitleencoding = Replace(subtitleencoding, "<subtitleencoding>", "")
                    subtitleencoding = Replace(subtitleencoding, "</subtitleencoding>", "")
                    ' The whole line was lowercased when it was read, and UCase gives the encoding
                    ' name back in capitals. For example,
                    ' "<subtitleencoding>cp1252</subtitleencoding>" shows "CP1252".
                    txtsubtitleencoding.Text = UCase(subtitleencoding)
                End If

                If LCase(Strings.Left(Trim(line), 14)) = "<usettfuifont>" Then
                    usettfuifont = Replace(Trim(line), vbTab, "")
                    usettfuifont = Replace(usettfuifont, "<usettfuifont>", "")
                    usettfuifont = Replace(usettfuifont, "</usettfuifont>", "")
                    ' Only the exact text "true" selects index 1. "false", an empty value or
                    ' anything else selects index 0, so index 0 stands for every value other than
                    ' true.
                    If usettfuifont = "true" Then
                        cmbusettfuifont.SelectedIndex = 1
                    Else
                        cmbusettfuifont.SelectedIndex = 0
                    End If
                End If

                ' The screensaver and SnapStream values below are copied to their text boxes
                ' exactly as they stand after the tags are removed, lowercased along with the rest
                ' of the line.
                If LCase(Strings.Left(Trim(line), 13)) = "<screensaver>" Then
                    screensaver = Replace(Trim(line), vbTab, "")
                    screensaver = Replace(screensaver, "<screensaver>", "")
                    screensaver = Replace(screensaver, "</screensaver>", "")
                    txtscreensaver.Text = screensaver
                End If

                If LCase(Strings.Left(Trim(line), 18)) = "<snapstreamserver>" Then
                    snapstreamserver = Replace(Trim(line), vbTab, "")
                    snapstreamserver = Replace(snapstreamserver, "<snapstreamserver>", "")
                    snapstreamserver = Replace(snapstreamserver, "</snapstreamserver>", "")
                    txtsnapstreamserver.Text = snapstreamserver
                End If

                If LCase(Strings.Left(Trim(line), 16)) = "<snapstreamuser>" Then
                    snapstreamuser = Replace(Trim(line), vbTab, "")
                    snapstreamuser = Replace(snapstreamuser, "<snapstreamuser>", "")
                    snapstreamuser = Replace(snapstreamuser, "</snapstreamuser>", "")
                    txtsnapstreamuser.Text = snapstreamuser
                End If

                ' Precache, scrolly suffix and shoutcast timeout are shown as text. Nothing here
                ' checks that they are numbers or within any range.
                If LCase(Strings.Left(Trim(line), 10)) = "<precache>" Then
                    precache = Replace(Trim(line), vbTab, "")
                    precache = Replace(precache, "<precache>", "")
                    precache = Replace(precache, "</precache>", "")
                    txtprecache.Text = precache
                End If

                If LCase(Strings.Left(Trim(line), 15)) = "<scrollysuffix>" Then
                    scrollysuffix = Replace(Trim(line), vbTab, "")
                    scrollysuffix = Replace(scrollysuffix, "<scrollysuffix>", "")
                    scrollysuffix = Replace(scrollysuffix, "</scrollysuffix>", "")
                    txtscrollysuffix.Text = scrollysuffix
                End If

                If LCase(Strings.Left(Trim(line), 18)) = "<shoutcasttimeout>" Then
                    shoutcasttimeout = Replace(Trim(line), vbTab, "")
                    shoutcasttimeout = Replace(shoutcasttimeout, "<shoutcasttimeout>", "")
                    shoutcasttimeout = Replace(shoutcasttimeout, "</shoutcasttimeout>", "")
                    txtshoutcasttimeout.Text = shoutcasttimeout
                End If

                If LCase(Strings.Left(Trim(line), 15)) = "<recordingpath>" Then
                    recordingpath = Replace(Trim(line), vbTab, "")
                    recordingpath = Replace(recordingpath, "<recordingpath>", "")
                    recordingpath = Replace(recordingpath, "</recordingpath>", "")
                    ' The recording path, like every other value, has been lowercased at read
                    ' time. Its original capitalisation cannot be recovered here.
                    txtrecordingpath.Text = recordingpath
                End If

                If LCase(Strings.Left(Trim(line), 16)) = "<autolaunchxbox>" Then
                    autolaunchxbox = Replace(Trim(line), vbTab, "")
                    autolaunchxbox = Replace(autolaunchxbox, "<autolaunchxbox>", "")
                    autolaunchxbox = Replace(autolaunchxbox, "</autolaunchxbox>", "")
                    ' The LCase repeats the lowercasing done at read time, so "True" in the file
                    ' also matches. As with the font setting, every other value selects index 0.
                    If LCase(autolaunchxbox) = "true" Then
                        cmbAutoLaunchXbox.SelectedIndex = 1
                    Else
                        cmbAutoLaunchXbox.SelectedIndex = 0
                    End If
                End If

                If LCase(Strings.Left(Trim(line), 15)) = "<autolaunchdvd>" Then
                    autolaunchdvd = Replace(Trim(line), vbTab, "")
                    autolaunchdvd = Replace(autolaunchdvd, "<autolaunchdvd>", "")
                    autolaunchdvd = Replace(autolaunchdvd, "</autolaunchdvd>", "")
                    ' Same rule as for Xbox auto-launch: only "true" selects index 1, and an empty
                    ' or unknown value selects index 0.
                    If LCase(autolaunchdvd) = "true" Then
                        cmbAutoLaunchDVD.SelectedIndex = 1
                    Else
                        cmbAutoLaunchDVD.SelectedIndex = 0
                    End If

                End If

                If LCase(Strings.Left(Trim(line), 16)) = "<autolaunchcdda>" Then
                    autolaunchcdda = Replace(Trim(line), vbTab, "")
                    autolaunchcdda = Replace(autolaunchcdda, "<autolaunchcdda>", "")
                    autolaunchcdda = Replace(autolaunchcdda, "</autolaunchcdda>", "")
                    ' Same rule again for CD audio: only "true" selects index 1, and every other
                    ' value selects index 0.
                    If LCase(autolaunchcdda) = "true" Then
                        cmbAutoLaunchCDDA.SelectedIndex = 1
                    Else
                        cmbAutoLaunchCDDA.SelectedIndex = 0
                    End If
                End If


            Loop Until LCase(Trim(line)) = ("</configuration>") Or objReader.EndOfStream

            objReader.BaseStream.Position = 0

            ' Closing here releases the file once the read finishes. The Close in Finally repeats
            ' it, which a StreamReader allows, and also covers a read stopped early by an
            ' exception.
            objReader.Close()

            Catch exp As Exception
                ' Any exception from opening, reading or filling the controls ends the load here.
                ' Rows already added and controls already set are kept, with nothing rolled back.
                MessageBox.Show("The following error occurred while trying to Load config.xml: " & exp.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Cursors.Default
            ' objReader is still Nothing if the constructor failed. This check keeps the Close
            ' call from raising a second error inside Finally.
            If Not objReader Is Nothing Then
                objReader.Close()
            End If
            End Try
        End If

    End Sub
End Class
