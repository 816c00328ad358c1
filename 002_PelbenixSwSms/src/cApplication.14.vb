' Sends customer and traceability records from a DataSet to a weighing scale, and splits a long
' article text into fixed-size text lines. Each send function inserts a row at the top of
' frmMain.lvProgress and opens the connection for the scale's type. It then lays a progress bar
' over that row's third column and walks table 0 row by row, optionally transliterating accented
' letters before each send. At the end it writes a count or an error into that column. The send
' functions share the mOk, mCustomer, SendPluProgressBar, EuroScale and mDallaza fields, so two
' calls running at once would overwrite each other's state, while AddLongTextToArticleTexts works
' only on the article passed to it.
Imports Pelbenix.Sw.Sms.PublicVariables
Imports Pelbenix.Sw.Sms.CasioDLL
Imports Pelbenix.Sw.Sms.Dialogs
Imports System.Data.SqlClient
Imports System.IO.Ports

Partial Public Class cApplication

    ''' <summary>
    ''' Sends each row of CustomerDataset.Tables(0) to Scale and reports progress and the result in
    ''' a new list view row. The Long result is -1 only when an exception reaches the outer Catch.
    ''' Every other exit, including a failed Configure or RequestScale, returns the VB default 0, so
    ''' callers must read mOk to learn whether the transfer succeeded.
    ''' </summary>
    Private Function SendCustomerDatasetToScale(ByVal CustomerDataset As DataSet, ByVal Scale As cScale) As Long
        Try
            Dim ErrorCode As Integer
            ' Holds the last nonzero code returned by EuroScale.Send_Client; it stays 0 when every
            ' EuroScale send succeeds.
            Dim SendError As Integer
            ' Counts the rows handled so far, starting from the Long default 0; it drives the
            ' status text, the toolbar counter and the progress bar value.
            Dim TotalCounter As Long
            Dim DrCustomer As DataRow
            Dim lvItem As ListViewItem
            Dim rect As Rectangle

            ' Insert(0, ...) puts the newest transfer at the top. Sub item 0 is the scale name,
            ' the address or port name follows as sub item 1, and the status text added below
            ' becomes sub item 2, which every later result overwrites through SubItems(2).
            lvItem = frmMain.lvProgress.Items.Insert(0, Scale.Name)
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    lvItem.SubItems.Add(Scale.IpAdress)
                Case cScale.ScaleType.Pelravio
                Case cScale.ScaleType.DallazaArgeo
                    lvItem.SubItems.Add(Scale.RS232PortName)
                    ' The serial settings must be on mDallaza before RequestScale is called below.
                    mDallaza.PortName = Scale.RS232PortName
                    mDallaza.BaudRate = Scale.RS232BaudRate
                    mDallaza.Parity = Scale.RS232Parity
                    mDallaza.DataBits = Scale.RS232DataBits
                    mDallaza.StopBits = Scale.RS232StopBits
            End Select
            ' Placeholder status text, shown while the connection is being opened and replaced by
            ' a count or an error at the end.
            lvItem.SubItems.Add(MUI.UiText(1325) & " ....")

            frmMain.Cursor = Cursors.WaitCursor
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    ' Reset runs before Configure so the connection starts from a known state; the
                    ' target is passed as one "host:port" string built from IpAdress and Port.
                    Call EuroScale.Reset()
                    ErrorCode = EuroScale.Configure(0, 0, Scale.IpAdress & ":" & Scale.Port.ToString)
                    If ErrorCode <> 0 Then
                        ' EuroScale codes are offset by 100 and Dallaza codes by 200, so both share
                        ' one ErrorDescription table. Code 3 here reads entry 103.
                        lvItem.SubItems(2).Text = ErrorDescription(100 + ErrorCode)
                        frmMain.Cursor = Cursors.Default
                        Call EuroScale.Reset()
                        mOk = False
                        Exit Function
                    End If
                Case cScale.ScaleType.Pelravio
                Case cScale.ScaleType.DallazaArgeo
                    ' RequestScale relies on the serial settings copied into mDallaza above; a
                    ' nonzero result stops the transfer before any row is sent.
                    ErrorCode = mDallaza.RequestScale
                    If ErrorCode <> 0 Then
                        lvItem.SubItems(2).Text = ErrorDescription(200 + ErrorCode)
                        frmMain.Cursor = Cursors.Default
                        mOk = False
                        Exit Function
                    End If
            End Select

            lvItem.EnsureVisible()
            SendPluProgressBar = New ProgressBar
            ' The bar takes the row's height and Y from the item bounds, and is shifted right past
            ' columns 0 and 1 so it covers only column 2. For example, column widths of 120 and
            ' 100 place the bar at the item's X plus 220.
            rect = lvItem.Bounds
            rect.Width = frmMain.lvProgress.Columns(2).Width
            rect.X = rect.X + frmMain.lvProgress.Columns(1).Width + frmMain.lvProgress.Columns(0).Width
            SendPluProgressBar.Parent = frmMain.lvProgress
            SendPluProgressBar.SetBounds(rect.X, rect.Y, rect.Width, rect.Height)
            SendPluProgressBar.Style = ProgressBarStyle.Continuous
            SendPluProgressBar.Visible = True
            frmMain.Cursor = Cursors.Default

            ' An empty table skips the loop and is reported as zero items with mOk True.
            If CustomerDataset.Tables(0).Rows.Count > 0 Then
                ' Maximum equals the row count, so the value reaches exactly the maximum after the
                ' last row; for example, 10 rows end at 10 / 10.
                SendPluProgressBar.Maximum = CustomerDataset.Tables(0).Rows.Count
                Dim MaxCounter As Long
                MaxCounter = CustomerDataset.Tables(0).Rows.Count
                SendPluProgressBar.Value = CInt(TotalCounter)

                For Each DrCustomer In CustomerDataset.Tables(0).Rows
                    ' CLng and CStr throw on a DBNull field, which sends control to the outer
                    ' Catch and aborts the remaining rows; rows already sent stay on the scale.
                    mCustomer.Id = CLng(DrCustomer.Item("ID"))
                    mCustomer.Number = CLng(DrCustomer.Item("ClientNumber"))
                    mCustomer.Name = CStr(DrCustomer.Item("Name"))
                    mCustomer.Data1 = CStr(DrCustomer.Item("Data01"))
                    mCustomer.Data2 = CStr(DrCustomer.Item("Data02"))
                    mCustomer.Data3 = CStr(DrCustomer.Item("Data03"))
                    mCustomer.Data4 = CStr(DrCustomer.Item("Data04"))

                    ' This pass replaces only lowercase accented letters with their plain forms.
                    ' Any exception inside it is swallowed, and the row is still sent with the
                    ' text as it stands.
                    If Scale.RemoveOnlyCharacters_Dlzne Then
                        Try
                            mCustomer.Name = mCustomer.Name.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                            mCustomer.Data1 = mCustomer.Data1.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                            mCustomer.Data2 = mCustomer.Data2.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                            mCustomer.Data3 = mCustomer.Data3.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                            mCustomer.Data4 = mCustomer.Data4.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                        Catch ex As Exception
                        End Try
                    End If

                    ' This pass can run after the previous one on the same text; ä and ô are
                    ' handled by both, so either flag alone converts them.
                    If Scale.RemoveOnlyCharacters_Makcene Then
                        Try
                            mCustomer.Name = mCustomer.Name.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                            mCustomer.Data1 = mCustomer.Data1.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                            mCustomer.Data2 = mCustomer.Data2.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                            mCustomer.Data3 = mCustomer.Data3.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                            mCustomer.Data4 = mCustomer.Data4.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                        Catch ex As Exception
                        End Try
                    End If

                    ' The counter is raised before the send, so the status line already names the
                    ' row being sent.
                    TotalCounter = TotalCounter + 1
                    frmMain.tsSlItems.Text = TotalCounter.ToString

                    Select Case Scale.Type
                        Case cScale.ScaleType.EuroScale
                            ' CInt on the customer number throws OverflowException for values
                            ' beyond the Integer range, which ends the whole transfer in the outer
                            ' Catch. A failed send does not stop the loop; only the latest failure
                            ' code is kept.
                            ErrorCode = EuroScale.Send_Client(CInt(mCustomer.Number), mCustomer.Name, mCustomer.Data1, mCustomer.Data2, mCustomer.Data3, mCustomer.Data4, 0)
                            If ErrorCode <> 0 Then SendError = ErrorCode
                        Case cScale.ScaleType.Pelravio
                        Case cScale.ScaleType.DallazaArgeo
                            ' The DallazaArgeo result is stored in ErrorCode only and is never
                            ' copied to SendError, so the final status reflects EuroScale send
                            ' failures alone.
                            ErrorCode = CInt(mDallaza.SendCustomer(Scale, mCustomer))
                    End Select

                    ' Produces text such as the label texts followed by "3 / 10" while the third
                    ' of ten rows is being sent.
                    frmMain.tsslblStatus.Text = MUI.UiText(1323) & " " & MUI.UiText(1437) & TotalCounter.ToString & " / " & MaxCounter.ToString
                    SendPluProgressBar.Value = CInt(TotalCounter)
                Next

                ' Reset closes the EuroScale session after the last row, matching the Reset done
                ' on a failed Configure and in the empty table branch.
                Select Case Scale.Type
                    Case cScale.ScaleType.EuroScale
                        Call EuroScale.Reset()
                    Case cScale.ScaleType.Pelravio
                    Case cScale.ScaleType.DallazaArgeo
                End Select

                If SendError <> 0 Then
                    ' The raw send code indexes ErrorDescription with no offset, unlike the
                    ' Configure path, so code 5 reads entry 5 rather than 105.
                    lvItem.SubItems(2).Text = ErrorDescription(SendError)
                Else
                    lvItem.SubItems(2).Text = TotalCounter.ToString & " " & MUI.UiText(1440) & " " & MUI.UiText(1324)
                End If
                ' mOk is True only when no EuroScale send returned a nonzero code.
                mOk = (SendError = 0)
            Else
                lvItem.SubItems(2).Text = "0 " & MUI.UiText(1440) & " " & MUI.UiText(1326)
                Select Case Scale.Type
                    Case cScale.ScaleType.EuroScale
                        Call EuroScale.Reset()
                End Select
                mOk = True
            End If
        Catch ex As Exception
            ' The cursor is restored and the error is logged. The list view row keeps its last
            ' status text, and the progress bar stays where it was.
            frmMain.Cursor = Cursors.Default
            With ex
                mOk = False
                Call iLog.SaveErrLog("cApplication.vb", "SendCustomerDatasetToScale", My.Computer.Name, AppUser.Name, "0", "0", .Source, .Message, Nothing)
            End With
            Return -1
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Follows the same flow as the customer send, but only the EuroScale type talks to a device
    ''' here. Each row becomes a new ElbeNix.Trazabilidad with a code, a name and forty description
    ''' lines. The return value follows the same rule: -1 only from the outer Catch, otherwise 0,
    ''' with the outcome held in mOk.
    ''' </summary>
    Private Function SendTraceabiltyDatasetToScale(ByVal TraceabiltyDataset As DataSet, ByVal Scale As cScale) As Long
        Try
            Dim ErrorCode As Integer
            Dim SendError As Integer
            Dim TotalCounter As Long
            Dim DrTraceabilty As DataRow
            Dim lvItem As ListViewItem
            Dim rect As Rectangle

            lvItem = frmMain.lvProgress.Items.Insert(0, Scale.Name)
            ' Only EuroScale adds the address sub item that places the status text at SubItems(2).
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    lvItem.SubItems.Add(Scale.IpAdress)
                Case cScale.ScaleType.Pelravio
            End Select
            lvItem.SubItems.Add(MUI.UiText(1325) & " ....")

            frmMain.Cursor = Cursors.WaitCursor
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    Call EuroScale.Reset()
                    ErrorCode = EuroScale.Configure(0, 0, Scale.IpAdress & ":" & Scale.Port.ToString)
                    If ErrorCode <> 0 Then
                        lvItem.SubItems(2).Text = ErrorDescription(100 + ErrorCode)
                        frmMain.Cursor = Cursors.Default
                        Call EuroScale.Reset()
                        mOk = False
                        Exit Function
                    End If
                Case cScale.ScaleType.Pelravio
            End Select

            lvItem.EnsureVisible()
            SendPluProgressBar = New ProgressBar
            rect = lvItem.Bounds
            rect.Width = frmMain.lvProgress.Columns(2).Width
            rect.X = rect.X + frmMain.lvProgress.Columns(1).Width + frmMain.lvProgress.Columns(0).Width
            SendPluProgressBar.Parent = frmMain.lvProgress
            SendPluProgressBar.SetBounds(rect.X, rect.Y, rect.Width, rect.Height)
            SendPluProgressBar.Style = ProgressBarStyle.Continuous
            SendPluProgressBar.Visible = True
            frmMain.Cursor = Cursors.Default

            If TraceabiltyDataset.Tables(0).Rows.Count > 0 Then
                SendPluProgressBar.Maximum = TraceabiltyDataset.Tables(0).Rows.Count
                Dim MaxCounter As Long
                MaxCounter = TraceabiltyDataset.Tables(0).Rows.Count
                SendPluProgressBar.Value = CInt(TotalCounter)

                For Each DrTraceabilty In TraceabiltyDataset.Tables(0).Rows
                    ' A fresh object is created per row, so each send gets its own instance and
                    ' its own description array.
                    Dim TrazabilidadGARRENIA As ElbeNix.Trazabilidad
                    TrazabilidadGARRENIA = New ElbeNix.Trazabilidad
                    TrazabilidadGARRENIA.Code = CInt(DrTraceabilty.Item("TraceabilityID"))
                    TrazabilidadGARRENIA.Id = CStr(DrTraceabilty.Item("TraceabilityName"))

                    Dim i As Integer
                    ' A VB bound of 40 gives 41 slots; the fields Description01 to Description40
                    ' fill indices 0 to 39, which are the indices the loops below process.
                    Dim DescripcionTrazabilidad(40) As String
                    DescripcionTrazabilidad(0) = CStr(DrTraceabilty.Item("Description01"))
                    DescripcionTrazabilidad(1) = CStr(DrTraceabilty.Item("Description02"))
                    DescripcionTrazabilidad(2) = CStr(DrTraceabilty.Item("Description03"))
                    DescripcionTrazabilidad(3) = CStr(DrTraceabilty.Item("Description04"))
                    DescripcionTrazabilidad(4) = CStr(DrTraceabilty.Item("Description05"))
                    DescripcionTrazabilidad(5) = CStr(DrTraceabilty.Item("Description06"))
                    DescripcionTrazabilidad(6) = CStr(DrTraceabilty.Item("Description07"))
                    DescripcionTrazabilidad(7) = CStr(DrTraceabilty.Item("Description08"))
                    DescripcionTrazabilidad(8) = CStr(DrTraceabilty.Item("Description09"))
                    DescripcionTrazabilidad(9) = CStr(DrTraceabilty.Item("Description10"))
                    DescripcionTrazabilidad(10) = CStr(DrTraceabilty.Item("Description11"))
                    DescripcionTrazabilidad(11) = CStr(DrTraceabilty.Item("Description12"))
                    DescripcionTrazabilidad(12) = CStr(DrTraceabilty.Item("Description13"))
                    DescripcionTrazabilidad(13) = CStr(DrTraceabilty.Item("Description14"))
                    DescripcionTrazabilidad(14) = CStr(DrTraceabilty.Item("Description15"))
                    DescripcionTrazabilidad(15) = CStr(DrTraceabilty.Item("Description16"))
                    DescripcionTrazabilidad(16) = CStr(DrTraceabilty.Item("Description17"))
                    DescripcionTrazabilidad(17) = CStr(DrTraceabilty.Item("Description18"))
                    DescripcionTrazabilidad(18) = CStr(DrTraceabilty.Item("Description19"))
                    DescripcionTrazabilidad(19) = CStr(DrTraceabilty.Item("Description20"))
                    DescripcionTrazabilidad(20) = CStr(DrTraceabilty.Item("Description21"))
                    DescripcionTrazabilidad(21) = CStr(DrTraceabilty.Item("Description22"))
                    DescripcionTrazabilidad(22) = CStr(DrTraceabilty.Item("Description23"))
                    DescripcionTrazabilidad(23) = CStr(DrTraceabilty.Item("Description24"))
                    DescripcionTrazabilidad(24) = CStr(DrTraceabilty.Item("Description25"))
                    DescripcionTrazabilidad(25) = CStr(DrTraceabilty.Item("Description26"))
                    DescripcionTrazabilidad(26) = CStr(DrTraceabilty.Item("Description27"))
                    DescripcionTrazabilidad(27) = CStr(DrTraceabilty.Item("Description28"))
                    DescripcionTrazabilidad(28) = CStr(DrTraceabilty.Item("Description29"))
                    DescripcionTrazabilidad(29) = CStr(DrTraceabilty.Item("Description30"))
                    DescripcionTrazabilidad(30) = CStr(DrTraceabilty.Item("Description31"))
                    DescripcionTrazabilidad(31) = CStr(DrTraceabilty.Item("Description32"))
                    DescripcionTrazabilidad(32) = CStr(DrTraceabilty.Item("Description33"))
                    DescripcionTrazabilidad(33) = CStr(DrTraceabilty.Item("Description34"))
                    DescripcionTrazabilidad(34) = CStr(DrTraceabilty.Item("Description35"))
                    DescripcionTrazabilidad(35) = CStr(DrTraceabilty.Item("Description36"))
                    DescripcionTrazabilidad(36) = CStr(DrTraceabilty.Item("Description37"))
                    DescripcionTrazabilidad(37) = CStr(DrTraceabilty.Item("Description38"))
                    DescripcionTrazabilidad(38) = CStr(DrTraceabilty.Item("Description39"))
                    DescripcionTrazabilidad(39) = CStr(DrTraceabilty.Item("Description40"))

                    ' Unlike the customer send, this pass converts uppercase accented letters as
                    ' well as lowercase ones, for all forty lines.
                    If Scale.RemoveOnlyCharacters_Dlzne Then
                        Try
                            For i = 0 To 39
                                DescripcionTrazabilidad(i) = DescripcionTrazabilidad(i).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                                DescripcionTrazabilidad(i) = DescripcionTrazabilidad(i).Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")
                            Next

                        Catch ex As Exception
                        End Try
                    End If

                    ' This set covers the caron letters and ľ in both cases, but not ä or ô, which
                    ' the customer send includes in its second pass.
                    If Scale.RemoveOnlyCharacters_Makcene Then
                        Try
                            For i = 0 To 39
                                DescripcionTrazabilidad(i) = DescripcionTrazabilidad(i).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r")
                                DescripcionTrazabilidad(i) = DescripcionTrazabilidad(i).Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R")
                            Next

                        Catch ex As Exception
                        End Try
                    End If

                    ' ConvertToScaleChars runs after both explicit passes and outside any inner
                    ' Try, so an exception from it ends the transfer through the outer Catch.
                    If Scale.RemoveNationalCharacters Then
                        For i = 0 To 39
                            DescripcionTrazabilidad(i) = PublicVariables.ConvertToScaleChars(DescripcionTrazabilidad(i))
                        Next
                    End If

                    ' The whole array is assigned to DescTraza, and a new array is declared for
                    ' every row.
                    TrazabilidadGARRENIA.DescTraza = DescripcionTrazabilidad

                    TotalCounter = TotalCounter + 1
                    frmMain.tsSlItems.Text = TotalCounter.ToString

                    Select Case Scale.Type
                        Case cScale.ScaleType.EuroScale
                            ' A failed send does not stop the loop; SendError keeps the latest
                            ' nonzero code and decides the final status text and mOk.
                            ErrorCode = EuroScale.send_Trazabilidad(TrazabilidadGARRENIA)
                            If ErrorCode <> 0 Then SendError = ErrorCode
                        Case cScale.ScaleType.Pelravio
                    End Select

                    ' Uses label text 1558 where the customer send uses 1437, giving text such as
                    ' the labels followed by "3 / 10".
                    frmMain.tsslblStatus.Text = MUI.UiText(1323) & " " & MUI.UiText(1558) & " " & TotalCounter.ToString & " / " & MaxCounter.ToString
                    SendPluProgressBar.Value = CInt(TotalCounter)
                Next

                Select Case Scale.Type
                    Case cScale.ScaleType.EuroScale
                        Call EuroScale.Reset()
                    Case cScale.ScaleType.Pelravio
                End Select

                If SendError <> 0 Then
                    lvItem.SubItems(2).Text = ErrorDescription(SendError)
                Else
                    ' On success, the final status shows the number of rows handled, for example
                    ' "10" followed by the label texts 1559 and 1324.
                    lvItem.SubItems(2).Text = TotalCounter.ToString & " " & MUI.UiText(1559) & " " & MUI.UiText(1324)
                End If
                mOk = (SendError = 0)
            Else
                ' The empty case reuses the customer texts, so it reads as zero items followed by
                ' the labels 1440 and 1326.
                lvItem.SubItems(2).Text = "0 " & MUI.UiText(1440) & " " & MUI.UiText(1326)
                If Scale.Type = cScale.ScaleType.EuroScale Then
                    Call EuroScale.Reset()
                End If
                mOk = True
            End If
        Catch ex As Exception
            frmMain.Cursor = Cursors.Default
            With ex
                mOk = False
                Call iLog.SaveErrLog("cApplication.vb", "SendTraceabiltyDatasetToScale", My.Computer.Name, AppUser.Name, "0", "0", .Source, .Message, Nothing)
            End With
            ' Only this path returns -1; the list view row keeps whatever status text it had when
            ' the exception occurred.
            Return -1
        Finally
        End Try

    End Function


    ''' <summary>
    ''' Cuts Text into blocks of BlockSize characters and stores them in consecutive Article.Texts
    ''' slots, starting at the offset given by Article.LongTextsStartAt. With BlockSize 25, a
    ''' 60-character text yields blocks of 25, 25 and 10. When LongTextsStartAt is 3, these go to
    ''' Texts(2), Texts(3) and Texts(4). Slots past the last block keep their old contents. The
    ''' function returns 0 on success and -1 after logging an exception.
    ''' </summary>
    Function AddLongTextToArticleTexts(ByRef Article As cArticle, ByVal Text As String, Optional ByVal StartAt As Integer = 1, Optional ByVal BlockSize As Integer = 25, Optional ByVal BlocksCount As Integer = 40) As Long
        Try
            Dim CurrentText As String
            Dim CharCounter As Integer
            Dim BlocksCounter As Integer
            Dim LastChunk As Boolean


            CurrentText = ""
            CharCounter = 0
            BlocksCounter = 0
            ' A CR becomes a space and an LF is dropped, so a CRLF line break becomes a single
            ' space; for example, "ab" & vbCrLf & "cd" turns into "ab cd".
            Text = Text.Replace(vbCr, " ")
            Text = Text.Replace(vbLf, "")
            LastChunk = False

            Dim StartIndex As Integer
            StartIndex = 0
            ' Values of 1 or less map to index 0, and larger values are converted from 1-based to
            ' 0-based, so 3 gives 2.
            If Article.LongTextsStartAt > 1 Then
                StartIndex = Article.LongTextsStartAt - 1
            End If

            ' An empty Text skips the loop entirely, leaves Texts untouched and still returns 0. A
            ' Nothing Text has already thrown at the Replace above.
            For CharCounter = 0 To Text.Length - 1
                CurrentText = CurrentText & Text.Substring(CharCounter, 1)
                If CharCounter = Text.Length - 1 Then LastChunk = True
                With Article
                    ' A block is stored when it reaches BlockSize or when the last character has
                    ' been appended, so a shorter final block is kept as well.
                    If CurrentText.Length = BlockSize Or LastChunk Then
                        ' The case value is the block's position, so the block is written to
                        ' Texts(position + StartIndex); positions above 49 match no case and are
                        ' not stored.
                        Select Case BlocksCounter
                            Case 0 : .Texts(0 + StartIndex) = CurrentText
                            Case 1 : .Texts(1 + StartIndex) = CurrentText
                            Case 2 : .Texts(2 + StartIndex) = CurrentText
                            Case 3 : .Texts(3 + StartIndex) = CurrentText
                            Case 4 : .Texts(4 + StartIndex) = CurrentText
                            Case 5 : .Texts(5 + StartIndex) = CurrentText
                            Case 6 : .Texts(6 + StartIndex) = CurrentText
                            Case 7 : .Texts(7 + StartIndex) = CurrentText
                            Case 8 : .Texts(8 + StartIndex) = CurrentText
                            Case 9 : .Texts(9 + StartIndex) = CurrentText
                            Case 10 : .Texts(10 + StartIndex) = CurrentText
                            Case 11 : .Texts(11 + StartIndex) = CurrentText
                            Case 12 : .Texts(12 + StartIndex) = CurrentText
                            Case 13 : .Texts(13 + StartIndex) = CurrentText
                            Case 14 : .Texts(14 + StartIndex) = CurrentText
                            Case 15 : .Texts(15 + StartIndex) = CurrentText
                            Case 16 : .Texts(16 + StartIndex) = CurrentText
                            Case 17 : .Texts(17 + StartIndex) = CurrentText
                            Case 18 : .Texts(18 + StartIndex) = CurrentText
                            Case 19 : .Texts(19 + StartIndex) = CurrentText
                            Case 20 : .Texts(20 + StartIndex) = CurrentText
                            Case 21 : .Texts(21 + StartIndex) = CurrentText
                            Case 22 : .Texts(22 + StartIndex) = CurrentText
                            Case 23 : .Texts(23 + StartIndex) = CurrentText
                            Case 24 : .Texts(24 + StartIndex) = CurrentText
                            Case 25 : .Texts(25 + StartIndex) = CurrentText
                            Case 26 : .Texts(26 + StartIndex) = CurrentText
                            Case 27 : .Texts(27 + StartIndex) = CurrentText
                            Case 28 : .Texts(28 + StartIndex) = CurrentText
                            Case 29 : .Texts(29 + StartIndex) = CurrentText
                            Case 30 : .Texts(30 + StartIndex) = CurrentText
                            Case 31 : .Texts(31 + StartIndex) = CurrentText
                            Case 32 : .Texts(32 + StartIndex) = CurrentText
                            Case 33 : .Texts(33 + StartIndex) = CurrentText
                            Case 34 : .Texts(34 + StartIndex) = CurrentText
                            Case 35 : .Texts(35 + StartIndex) = CurrentText
                            Case 36 : .Texts(36 + StartIndex) = CurrentText
                            Case 37 : .Texts(37 + StartIndex) = CurrentText
                            Case 38 : .Texts(38 + StartIndex) = CurrentText
                            Case 39 : .Texts(39 + StartIndex) = CurrentText
                            Case 40 : .Texts(40 + StartIndex) = CurrentText
                            Case 41 : .Texts(41 + StartIndex) = CurrentText
                            Case 42 : .Texts(42 + StartIndex) = CurrentText
                            Case 43 : .Texts(43 + StartIndex) = CurrentText
                            Case 44 : .Texts(44 + StartIndex) = CurrentText
                            Case 45 : .Texts(45 + StartIndex) = CurrentText
                            Case 46 : .Texts(46 + StartIndex) = CurrentText
                            Case 47 : .Texts(47 + StartIndex) = CurrentText
                            Case 48 : .Texts(48 + StartIndex) = CurrentText
                            Case 49 : .Texts(49 + StartIndex) = CurrentText
                        End Select
                        BlocksCounter = BlocksCounter + 1
                        CurrentText = ""
                        ' Stops after BlocksCount blocks, so with the defaults at most 25 × 40 =
                        ' 1000 characters are used and the rest of the text is dropped.
                        If BlocksCounter = BlocksCount Then Exit For
                    End If
                End With
            Next CharCounter

            ' Reached after a normal finish or after BlocksCount blocks have been stored.
            Return 0
        Catch ex As Exception
            With ex
                mOk = False
                ' Catches, for example, an index past the end of Article.Texts when StartIndex
                ' plus the block position exceeds its bounds. Blocks stored before the failure
                ' remain in the article.
                Call iLog.SaveErrLog("frmPlu.vb", "AddLongTextToArticleTexts", My.Computer.Name, My.User.Name, "0", "0", .Source, .Message)
            End With
            Return -1
        End Try
    End Function

End Class
