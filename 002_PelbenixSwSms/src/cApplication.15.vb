' Prepares article texts for scales and runs scale-side maintenance and ticket queries for the
' application object. The article methods split an article's name into short text slots and reflow
' its long text into fixed-width lines, writing the results back onto the cArticle or onto a
' TextBlock_Dallaza. The scale methods share one sequence: insert a progress row at the top of
' frmMain.lvProgress (name, address, status in SubItems(2)), show the wait cursor, configure the
' EuroScale connection as "ip:port", run the scale command, then reset the connection. Every
' guarded method sets mOk to False, logs through iLog.SaveErrLog and returns -1 when an exception
' escapes.
Imports ElbeNix
Imports System.Runtime.InteropServices
Imports System.Threading.Thread
Imports System.Drawing

Partial Public Class cApplication

#Region "Article"
    ''' <summary>
    ''' Fills Article.Texts with up to five pieces of Article.OriginalName, each at most BlockSize
    ''' characters. Returns 0 on success and -1 after logging a caught exception.
    ''' </summary>
    Public Function SplitArticleNameToTexts(ByRef Article As cArticle, Optional BlockSize As Integer = 25, Optional SeparateWords As Boolean = True) As Long
        Dim RetVal As Long

        Try
            Dim ArticleName As String = Article.OriginalName
            Dim PartOfName As String = ""

            Dim FullLines As Integer = 0
            Dim LastLineLenght As Integer = 0
            ' The / operator divides in floating point and the Integer assignment rounds. With
            ' BlockSize 25, a 30-character name gives 1.2, rounded to 1, and the remainder of 5
            ' adds one more line, so FullLines is 2.
            FullLines = (ArticleName.Length / BlockSize)
            LastLineLenght = ArticleName.Length Mod BlockSize
            If LastLineLenght > 0 Then FullLines = FullLines + 1
            Dim BlankLines As Integer = ArticleName.Length - (25 * FullLines)
            Dim Lines(5) As String
            ' Initialize Lines
            For i As Integer = 0 To 4
                Lines(i) = ""
            Next
            Dim WordsInName() As String = ArticleName.Split

            ' The line count is capped by the article's own text slot count and then by the five
            ' slots this method fills.
            If FullLines > Article.NameAsTextCount Then FullLines = Article.NameAsTextCount : BlankLines = 0
            If FullLines > 5 Then FullLines = 5 : BlankLines = 0
            If SeparateWords Then
                Dim WordIndex As Integer = 0
                Dim LinesIndex As Integer = 0

                ' Words are packed greedily into Lines. LinesIndex only moves forward, and the
                ' loop stops once it passes FullLines, so any words left over are dropped.
                For x As Integer = 0 To WordsInName.Count - 1
                    If LinesIndex > 5 Then
                        Exit For
                    End If
                    If LinesIndex > FullLines Then Exit For
                    ' A word longer than a whole block takes a line of its own, cut to its first
                    ' BlockSize characters.
                    If WordsInName(x).Length > BlockSize Then
                        Lines(LinesIndex) = WordsInName(x).Substring(0, BlockSize)
                        WordsInName(x).Remove(0, 25)
                        LinesIndex = LinesIndex + 1
                        Continue For
                    End If
                    If WordsInName(x).Length = BlockSize Then
                        Lines(LinesIndex) = WordsInName(x)
                        LinesIndex = LinesIndex + 1
                    Else
                        ' The current line already holds text, so the word needs a joining space
                        ' and is appended only if the total still fits. For example, "ABC" plus
                        ' "DEF" with BlockSize 25 gives "ABC DEF", 7 characters.
                        If Lines(LinesIndex).Length > 0 Then
                            If (Lines(LinesIndex).Length + 1 + WordsInName(x).Length) <= BlockSize Then
                                Lines(LinesIndex) = Lines(LinesIndex) & " " & WordsInName(x)
                            Else
                                ' The word does not fit, so it starts the next line with a leading
                                ' space. Any exception while doing this is swallowed, so the
                                ' remaining words are still processed.
                                LinesIndex = LinesIndex + 1
                                Try
                                    If Lines(LinesIndex - 1).Length = BlockSize Then
                                        Lines(LinesIndex) = " " & WordsInName(x)
                                    Else
                                        Dim tmp As Integer = Lines(LinesIndex - 1).Length
                                        ' Substring(0, tmp) is the whole previous line, so the
                                        ' word is placed unless that line is exactly one space.
                                        If Not Lines(LinesIndex - 1).Substring(0, tmp) = " " Then
                                            Lines(LinesIndex) = " " & WordsInName(x)
                                        End If
                                    End If

                                Catch ex As Exception

                                End Try
                            End If
                        Else
                            ' On an empty line the word is appended without a leading space.
                            If (Lines(LinesIndex).Length + WordsInName(x).Length) <= BlockSize Then
                                Lines(LinesIndex) = Lines(LinesIndex) & WordsInName(x)
                            Else

                                LinesIndex = LinesIndex + 1
                                Try
                                    If Lines(LinesIndex - 1).Length = BlockSize Then
                                        Lines(LinesIndex) = " " & WordsInName(x)
                                    Else
                                        Dim tmp As Integer = Lines(LinesIndex - 1).Length
                                        If Not Lines(LinesIndex - 1).Substring(0, tmp) = " " Then
                                            Lines(LinesIndex) = " " & WordsInName(x)
                                        End If
                                    End If

                                Catch ex As Exception

                                End Try
                            End If
                        End If
                    End If
                Next
            Else
                If FullLines > 0 Then
                    For x As Integer = 0 To FullLines - 1
                        Lines(x) = ArticleName.Substring(0, 25)
                        ArticleName.Remove(0, 25)
                    Next
                End If
                If LastLineLenght > 0 Then
                    Lines(FullLines) = ArticleName
                End If
            End If
            ' Only the first FullLines slots of Article.Texts are written. Slots above that keep
            ' their earlier contents, which ClearArticleTexts can blank.
            For x As Integer = 0 To FullLines - 1
                Article.Texts(x) = Lines(x)
                Debug.Print(x.ToString & " " & Article.Texts(x))
            Next

            RetVal = 0

        Catch ex As Exception
            Dim ex2 As Exception
            ex2 = ex
            ' Failures are reported through mOk and the error log rather than rethrown. Callers
            ' must check for the -1 result.
            mOk = False
            iLog.SaveErrLog("frmPlu.vb", "SplitArticleNameToTexts", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message)
            ex2 = Nothing
            RetVal = -1
        Finally
        End Try
        Return RetVal
    End Function
    ''' <summary>
    ''' Reflows long text into padded lines. With a TextBlock, the result goes to
    ''' TextBlock.Content_Converted as exactly LineSize*MaxLinesCount characters. Without one, the
    ''' words are rejoined into Article.LongText_Converted. RetVal is only assigned in the handler,
    ''' so success returns 0.
    ''' </summary>
    Public Function SplitArticleTextsToLines(ByRef Article As cArticle, Optional BlockSize As Integer = 30, Optional LineSize As Integer = 47, Optional MaxLinesCount As Integer = 50, Optional SeparateWords As Boolean = True, Optional HandleTextBlocks As Boolean = False, Optional TextBlock As TextBlock_Dallaza = Nothing) As Long
        Dim RetVal As Long

        Try
            Dim AllTexts As String = ""
            ' A supplied TextBlock takes priority. Otherwise HandleTextBlocks chooses between the
            ' article's block text and its plain long text.
            If Not IsNothing(TextBlock) Then
                AllTexts = TextBlock.Content
            Else
                If HandleTextBlocks Then
                    AllTexts = Article.LongText_Blocks
                Else
                    AllTexts = Article.LongText
                End If
            End If

            Debug.Print("WHOLE STRING TO LINES |" & AllTexts & "|")
            Dim TextString As String = ""
            ' The text is split on single spaces only, so runs of spaces produce empty entries.
            ' The length checks below skip those entries.
            Dim Words() As String = AllTexts.Split(" "c)
            Dim LineSizeCounter As String = ""
            If Words.Count > 0 Then
                For x As Integer = 0 To Words.Count - 1
                    If Trim(Words(x)).Length > 0 Then
                        Dim PreviousLineSizeCounter As String = LineSizeCounter
                        ' In the first pass, LineSizeCounter tracks the text of the line being
                        ' built. A word that ends a line is padded with spaces so that line
                        ' reaches exactly LineSize.
                        LineSizeCounter = LineSizeCounter & Words(x)
                        Dim Space As String = ""
                        If LineSizeCounter.Length > 0 Then Space = " "
                        If x = Words.Count - 1 Then
                        Else
                            If (LineSizeCounter & Space & Words(x + 1)).Length < LineSize Then
                                LineSizeCounter = LineSizeCounter & Space

                            ElseIf (LineSizeCounter & Space & Words(x + 1)).Length > LineSize Then
                                ' Worked case with LineSize 47: the counter holds 40 characters
                                ' including this word, and the next word has 10. Since 40+1+10 =
                                ' 51 > 47, the word gets 7 trailing spaces and the counter
                                ' restarts for a new line.
                                Words(x) = Words(x).PadRight(Words(x).Length + (LineSize - LineSizeCounter.Length), " ")
                                If PreviousLineSizeCounter.EndsWith(" ") Then Space = ""
                                LineSizeCounter = ""

                            ElseIf (LineSizeCounter & Space & Words(x + 1)).Length = LineSize Then
                                ' An exact fit keeps the space so the next word closes the line.
                                ' If the next entry is empty, the counter restarts instead.
                                LineSizeCounter = LineSizeCounter & Space
                                If Words(x + 1).Length = 0 Then
                                    LineSizeCounter = ""
                                End If
                            End If
                        End If

                    End If

                Next

                If Not IsNothing(TextBlock) Then
                    TextBlock.Content_Converted = ""
                    If HandleTextBlocks Then
                    Else

                    End If
                    ' In the second pass, the padded words are cut into lines of LineSize
                    ' characters and collected in List before being concatenated.
                    Dim List As New List(Of String)
                    Dim Line As String = ""
                    Dim LastLine As Boolean = False
                    For x As Integer = 0 To Words.Count - 1
                        If Words(x).Length > 0 Then
                            ' A line that has already reached LineSize is flushed, and the current
                            ' word starts the next line.
                            If Line.Length = LineSize Then
                                Debug.Print("TO LINES                |" & Line & "| " & Line.Length)
                                List.Add(Line)
                                Line = Words(x)
                            Else
                                If (Line.Length + Words(x).Length) = LineSize Then
                                    Line = Line & Words(x)
                                    Debug.Print("TO LINES                |" & Line & "| " & Line.Length)
                                    List.Add(Line)
                                    Line = ""
                                Else
                                    If (Line.Length + Words(x).Length) > LineSize Then
                                        Line = Line & Line.PadRight(LineSize, " "c)
                                        Debug.Print("TO LINES                |" & Line & "| " & Line.Length)
                                        List.Add(Line)
                                        Line = ""
                                    Else
                                        Line = Line & Words(x) & " "
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' Unless exactly MaxLinesCount lines were produced, the unfinished line is
                    ' padded and added. A "." placeholder stands in for an empty line, so no line
                    ' is left blank.
                    If Not List.Count = MaxLinesCount Then

                        If Line.Length > 0 Then
                            Line = Line.PadRight(LineSize, " "c)
                        Else
                            Line = Line & ".".PadRight(LineSize, " "c)
                        End If
                        Debug.Print("TO LINES                |" & Line & "| " & Line.Length)
                        List.Add(Line)
                        ' Add Blank Lines to reach MaxLines
                        If List.Count < MaxLinesCount Then
                            ' Filler lines of "." padded to LineSize are added until MaxLinesCount
                            ' is reached.
                            For x As Integer = 1 To MaxLinesCount - List.Count
                                Line = ".".PadRight(LineSize, " "c)
                                Debug.Print("TO LINES                |" & Line & "| " & Line.Length)
                                List.Add(Line)
                            Next
                        End If

                    End If
                    For Each strLine As String In List
                        TextBlock.Content_Converted = TextBlock.Content_Converted & strLine
                    Next
                    ' The concatenation is forced to exactly LineSize*MaxLinesCount characters,
                    ' which is 47*50 = 2350 with the defaults. Longer output is truncated and
                    ' shorter output is padded with spaces.
                    If TextBlock.Content_Converted.Length > LineSize * MaxLinesCount Then
                        TextBlock.Content_Converted = TextBlock.Content_Converted.Substring(0, LineSize * MaxLinesCount)
                    ElseIf TextBlock.Content_Converted.Length < LineSize * MaxLinesCount Then
                        TextBlock.Content_Converted = TextBlock.Content_Converted.PadRight(LineSize * MaxLinesCount)
                    Else
                    End If
                Else
                    Article.LongText_Converted = ""
                    If HandleTextBlocks Then
                    Else
                    End If
                    For x As Integer = 0 To Words.Count - 1
                        If Words(x).Length > 0 Then
                            ' In the article path, no space is added after a word that ends
                            ' exactly on a printer line boundary. For example, with
                            ' PrinterLineLength 40, text of 35 characters plus a 5-character word
                            ' reaches 40, and 40 Mod 40 = 0, so the next word starts the following
                            ' printer line.
                            If (Article.LongText_Converted & Words(x)).Length Mod mSelectedScale.PrinterLineLength = 0 Then
                                Article.LongText_Converted &= Words(x)
                            Else
                                Article.LongText_Converted &= Words(x) & " "
                            End If
                        End If
                    Next

                End If
            End If
        Catch ex As Exception
            Dim ex2 As Exception
            ex2 = ex
            mOk = False
            iLog.SaveErrLog("frmPlu.vb", "SplitArticleTextsToLines", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message)
            ex2 = Nothing
            RetVal = -1
        Finally
        End Try
        Return RetVal
    End Function
    ''' <summary>
    ''' Blanks Article.Texts from a 1-based StartIndex up to the last slot of NameAsTextCount.
    ''' Returns 0, or -1 after logging.
    ''' </summary>
    Public Function ClearArticleTexts(ByRef Article As cArticle, Optional StartIndex As Integer = 0) As Long
        Dim RetVal As Long
        Try
            Dim i As Integer = 0
            Dim InitializeIndex As Integer = 0
            ' A StartIndex of 3 sets InitializeIndex to 3, and the loop starts at index 2,
            ' clearing slots 2 through NameAsTextCount-1.
            If StartIndex > 1 Then
                InitializeIndex = StartIndex
            End If
            For i = InitializeIndex - 1 To Article.NameAsTextCount - 1
                Article.Texts(i) = ""
            Next

            RetVal = 0

        Catch ex As Exception
            Dim ex2 As Exception
            ex2 = ex
            mOk = False
            iLog.SaveErrLog("Application.vb", "ClearArticleTexts", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message)
            ex2 = Nothing
            RetVal = -1
        Finally
        End Try
        Return RetVal
    End Function

#End Region

#Region "Clear Queries"
    ''' <summary>
    ''' After user confirmation, deletes every PLU from the given scale, and for DallazaArgeo scales
    ''' also every ingredient. Progress is reported in a new row of frmMain.lvProgress. Cancelling
    ''' still returns 0.
    ''' </summary>
    Public Function ClearAllPlusInScale(ByVal Scale As cScale) As Long
        Dim RetVal As Long
        Try
            Dim res2 As MsgBoxResult
            Dim rc As Integer
            res2 = MsgBox(MUI.UiText(1563), MsgBoxStyle.OkCancel, MUI.UiText(1564))
            If res2 = MsgBoxResult.Ok Then
                Dim li As ListViewItem
                ' The row holds the scale name, then an address column (IP for EuroScale, serial
                ' port for DallazaArgeo), then the status column at SubItems(2).
                li = frmMain.lvProgress.Items.Insert(0, Scale.Name)
                Select Case Scale.Type
                    Case cScale.ScaleType.EuroScale
                        li.SubItems.Add(Scale.IpAdress)
                    Case cScale.ScaleType.DallazaArgeo
                        li.SubItems.Add(Scale.RS232PortName)
                        ' The scale's serial settings are copied into mDallaza before any request,
                        ' so the DallazaArgeo calls below talk over that port.
                        mDallaza.PortName = Scale.RS232PortName
                        mDallaza.BaudRate = Scale.RS232BaudRate
                        mDallaza.Parity = Scale.RS232Parity
                        mDallaza.DataBits = Scale.RS232DataBits
                        mDallaza.StopBits = Scale.RS232StopBits
                End Select
                li.SubItems.Add(MUI.UiText(1325) & " ....")
                li.EnsureVisible()
                frmMain.Cursor = Cursors.WaitCursor
                Select Case Scale.Type
                    Case cScale.ScaleType.EuroScale
                        EuroScale.Reset()
                        ' The connection target is built as "ip:port". A nonzero rc is shown
                        ' through ErrorDescription, offset by 100.
                        rc = EuroScale.Configure(0, 0, Scale.IpAdress & ":" & Scale.Port.ToString)
                        If rc <> 0 Then
                            li.SubItems(2).Text = ErrorDescription(100 + rc)
                            frmMain.Cursor = Cursors.Default
                            EuroScale.Reset()
                            mOk = False
                            ' Return Nothing yields 0 for a Long, so a configuration failure
                            ' reaches the caller only through mOk and the status text.
                            Return Nothing
                        End If
                        li.SubItems(2).Text = MUI.UiText(1542)
                        rc = EuroScale.Kill_All_Item()
                        li.SubItems(2).Text = MUI.UiText(1565)
                        ' Inside the EuroScale case this Select always takes the EuroScale branch,
                        ' which resets the connection after the delete.
                        Select Case Scale.Type
                            Case cScale.ScaleType.EuroScale
                                EuroScale.Reset()
                            Case cScale.ScaleType.Pelravio

                        End Select

                    Case cScale.ScaleType.DallazaArgeo
                        rc = mDallaza.RequestScale
                        li.SubItems.Add(MUI.UiText(1325) & " ....")
                        frmMain.Cursor = Cursors.Default
                        ' PLUs are cleared before ingredients. Both calls receive the progress row
                        ' so they can write their own status into it.
                        rc = mDallaza.ClearAllPlusInScale(Scale, li)

                        rc = mDallaza.ClearAllIngredientsInScale(Scale, li)

                End Select

            End If
            frmMain.Cursor = Cursors.Default
            RetVal = 0

        Catch ex As Exception
            Dim ex2 As Exception
            ex2 = ex
            mOk = False
            frmMain.Cursor = Cursors.Default
            iLog.SaveErrLog("Application.vb", "ClearAllPlusInScale", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message)
            ex2 = Nothing
            RetVal = -1
        Finally
        End Try
        Return RetVal
    End Function
#End Region

#Region "Euroscale"
    ''' <summary>
    ''' Asks for Yes/No confirmation, then deletes all items on a scale at a fixed address while a
    ''' status form is shown. There is no exception handling, and the result is always 0.
    ''' </summary>
    Public Function test() As Long
        Dim RetVal As Long
        Dim rc As Integer

        Dim msg As String
        Dim res2 As MsgBoxResult

        msg = "Naozaj chcete vymazat vsetky polozky vo vahe ?"
        ' Display message.
        res2 = MsgBox(msg, MsgBoxStyle.YesNo, "Mazanie poloziek")
        If res2 = MsgBoxResult.Yes Then

            EuroScale.Reset()
            rc = EuroScale.Configure(0, 0, "203.0.113.10" & ":" & "6000")
            ' The status form is open only for the duration of Kill_All_Item and is closed right
            ' after it returns.
            DeletingPLUStatusForm.Show()
            rc = EuroScale.Kill_All_Item()
            DeletingPLUStatusForm.Close()
        End If

        Return RetVal
    End Function
    ''' <summary>
    ''' Connects to a EuroScale scale and passes LTYPE, LMODE and TextFilePath to Query_All_Tickets.
    ''' The Pelravio branches run no command.
    ''' </summary>
    Private Function QueryAllNotRequestedTickets(ByVal Scale As cScale, ByVal LTYPE As Long, ByVal LMODE As Long, ByVal TextFilePath As String) As Long
        Dim RetVal As Long
        Dim rc As Integer
        Dim li As ListViewItem

        Dim Row As DataRow
        Try
            li = frmMain.lvProgress.Items.Insert(0, Scale.Name)
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    li.SubItems.Add(Scale.IpAdress)
                Case cScale.ScaleType.Pelravio

            End Select

            li.SubItems.Add(MUI.UiText(1325) & " ....")
            frmMain.Cursor = Cursors.WaitCursor
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    EuroScale.Reset()
                    rc = EuroScale.Configure(0, 0, Scale.IpAdress & ":" & Scale.Port.ToString)
                    If rc <> 0 Then
                        li.SubItems(2).Text = ErrorDescription(100 + rc)
                        frmMain.Cursor = Cursors.Default
                        EuroScale.Reset()
                        mOk = False
                        ' Return Nothing gives 0, so a connection failure is visible only through
                        ' mOk and the status column.
                        Return Nothing
                    End If

                Case cScale.ScaleType.Pelravio

            End Select

            li.EnsureVisible()
            frmMain.Cursor = Cursors.Default

            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    rc = EuroScale.Query_All_Tickets(LTYPE, LMODE, TextFilePath)
                Case cScale.ScaleType.Pelravio

            End Select

            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    ' The connection is reset after each query, so every call configures it
                    ' afresh.
                    EuroScale.Reset()

                Case cScale.ScaleType.Pelravio

            End Select

            ' The success status and mOk = True are set without checking the rc from the query.
            li.SubItems(2).Text = "All remaining tickest successfully imported to > " & TextFilePath
            mOk = True
            RetVal = 0
        Catch ex As Exception
            Dim ex2 As Exception
            frmMain.Cursor = Cursors.Default
            ex2 = ex
            mOk = False

            iLog.SaveErrLog("cApplication.vb", "QueryAllNotRequestedTickets", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
            ex2 = Nothing
            RetVal = -1
        Finally
        End Try
        Return RetVal
    End Function
    ''' <summary>
    ''' Follows the same connect, query and reset sequence as QueryAllNotRequestedTickets, but asks
    ''' for a single ticket by LMATCH and LNUMBER with Query_One_Ticket.
    ''' </summary>
    Private Function QueryOneScalesTickets(ByVal Scale As cScale, ByVal LTYPE As Long, ByVal LMODE As Long, ByVal LMATCH As Long, ByVal LNUMBER As Long,
                                         ByVal DATA As ElbeNix.Garrenia_CabTick) As Long
        Dim RetVal As Long
        Dim rc As Integer
        Dim li As ListViewItem

        Dim Row As DataRow
        Try
            li = frmMain.lvProgress.Items.Insert(0, Scale.Name)
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    li.SubItems.Add(Scale.IpAdress)
                Case cScale.ScaleType.Pelravio

            End Select

            li.SubItems.Add(MUI.UiText(1325) & " ....")
            frmMain.Cursor = Cursors.WaitCursor
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    EuroScale.Reset()
                    rc = EuroScale.Configure(0, 0, Scale.IpAdress & ":" & Scale.Port.ToString)
                    If rc <> 0 Then
                        li.SubItems(2).Text = ErrorDescription(100 + rc)
                        frmMain.Cursor = Cursors.Default
                        EuroScale.Reset()
                        mOk = False
                        Return Nothing
                    End If

                Case cScale.ScaleType.Pelravio

            End Select

            li.EnsureVisible()
            frmMain.Cursor = Cursors.Default

            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    ' DATA is received ByVal, so reassigning the parameter is not visible to the
                    ' caller.
                    rc = EuroScale.Query_One_Ticket(LTYPE, LMODE, LMATCH, LNUMBER, DATA)
                Case cScale.ScaleType.Pelravio

            End Select

            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    EuroScale.Reset()

                Case cScale.ScaleType.Pelravio

            End Select

            li.SubItems(2).Text = "Done"
            mOk = True
            RetVal = 0
        Catch ex As Exception
            Dim ex2 As Exception
            frmMain.Cursor = Cursors.Default
            ex2 = ex
            mOk = False

            iLog.SaveErrLog("cApplication.vb", "QueryOneScalesTickets", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
            ex2 = Nothing
            RetVal = -1
        Finally
        End Try
        Return RetVal
    End Function
    ''' <summary>
    ''' Fetches the next ticket into the caller's DATA and returns the scale's rc. Connect = False
    ''' skips the progress row and the configuration, reusing whatever connection is already
    ''' configured.
    ''' </summary>
    Private Function QueryNextNotRequestedTicket(ByVal Scale As cScale, ByVal LTYPE As Long, ByRef DATA As ElbeNix.Garrenia_CabTick, Optional Connect As Boolean = True) As Long
        Dim RetVal As Long
        Dim rc As Integer
        Dim li As ListViewItem

        Dim Row As DataRow
        Try
            ' The progress row is created only when connecting, so li is touched later only under
            ' the same Connect condition.
            If Connect Then
                li = frmMain.lvProgress.Items.Insert(0, Scale.Name)
                Select Case Scale.Type
                    Case cScale.ScaleType.EuroScale
                        li.SubItems.Add(Scale.IpAdress)
                    Case cScale.ScaleType.Pelravio

                End Select

                li.SubItems.Add(MUI.UiText(1325) & " ....")

            End If

            frmMain.Cursor = Cursors.WaitCursor
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    If Connect Then
                        EuroScale.Reset()
                        rc = EuroScale.Configure(0, 0, Scale.IpAdress & ":" & Scale.Port.ToString)
                        If rc <> 0 Then
                            li.SubItems(2).Text = ErrorDescription(100 + rc)
                            frmMain.Cursor = Cursors.Default
                            EuroScale.Reset()
                            mOk = False
                            ' Unlike the other query methods, a configuration failure returns the
                            ' nonzero rc itself, so callers can tell it apart from success.
                            Return rc
                        End If
                    End If


                Case cScale.ScaleType.Pelravio

            End Select
            If Connect Then
                li.EnsureVisible()

            End If
            frmMain.Cursor = Cursors.Default

            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    ' DATA is ByRef, so the ticket filled in by Query_Ticket reaches the caller
                    ' directly.
                    rc = EuroScale.Query_Ticket(LTYPE, DATA)
                Case cScale.ScaleType.Pelravio

            End Select

            ' No Reset follows the query, so the connection stays configured for later calls made
            ' with Connect = False.
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale

                Case cScale.ScaleType.Pelravio

            End Select

            mOk = True
            RetVal = rc
        Catch ex As Exception
            Dim ex2 As Exception
            frmMain.Cursor = Cursors.Default
            ex2 = ex
            mOk = False

            iLog.SaveErrLog("cApplication.vb", "QueryNextNotRequestedTicket", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
            ex2 = Nothing
            RetVal = -1
        Finally
        End Try
        Return RetVal
    End Function

#End Region

End Class
