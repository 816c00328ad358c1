' Runs scale operations from the main form: it erases a scale's totals, runs a connection probe
' that rebuilds the progress list, and records a copy source. Each method reports progress in
' frmMain.lvProgress and shows the wait cursor around device work. Each sets the shared mOk flag
' to show success, and on an exception it logs through PublicVariables.iLog and returns -1.
' EuroScale is one shared device object that is reset before configuring and after a failed
' Configure, so the next call starts fresh. Only EuroScale scales have device code here, and the
' Pelravio branches do nothing.
Partial Public Class cApplication

    ''' <summary>
    ''' Returns the Erase_Totals code, the Configure code if configuration fails, or -1 on an
    ''' exception. When Connect is False, no progress row is added and no Configure is made, so
    ''' EuroScale must already be configured by an earlier call.
    ''' </summary>
    Private Function EraseScalesTotals(ByVal Scale As cScale, ByVal ResetNumbering As Boolean, Optional Connect As Boolean = True) As Long
        Try
            Dim CallResult As Integer
            Dim li As ListViewItem

            If Connect Then
                li = frmMain.lvProgress.Items.Insert(0, Scale.Name)
                Select Case Scale.Type
                    Case cScale.ScaleType.EuroScale
                        li.SubItems.Add(Scale.IpAdress)
                    Case cScale.ScaleType.Pelravio
                End Select
                ' A Pelravio row gets no IP subitem, so its status text sits at subitem index 1
                ' instead of 2.
                li.SubItems.Add(MUI.UiText(1325) & " ....")
            End If

            frmMain.Cursor = Cursors.WaitCursor
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    If Connect Then
                        EuroScale.Reset()
                        ' IpAdress and Port are joined with a colon into the single endpoint
                        ' string that Configure takes.
                        CallResult = EuroScale.Configure(0, 0, Scale.IpAdress & ":" & Scale.Port.ToString)
                        If CallResult <> 0 Then 'Configure failed
                            ' Configure codes are offset by 100 into ErrorDescription, so code 3
                            ' shows description 103. Subitem 2 is the status column of the row
                            ' added above.
                            li.SubItems.Item(2).Text = ErrorDescription(100 + CallResult)
                            frmMain.Cursor = Cursors.Default
                            EuroScale.Reset()
                            mOk = False
                            Return CallResult
                        End If
                    End If
                Case cScale.ScaleType.Pelravio
            End Select
            If Connect Then li.EnsureVisible()
            frmMain.Cursor = Cursors.Default
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    Dim i As Integer = 0
                    ' Erase_Totals gets 1 when ResetNumbering is True and 0 otherwise.
                    If ResetNumbering Then i = 1
                    CallResult = EuroScale.Erase_Totals(i)
                Case cScale.ScaleType.Pelravio
            End Select
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                Case cScale.ScaleType.Pelravio
            End Select
            ' mOk becomes True whatever code Erase_Totals returned, so callers must read the
            ' return value to learn the device result.
            mOk = True
            Return CallResult
        Catch ex As Exception
            frmMain.Cursor = Cursors.Default
            Dim njex As Exception = ex
            mOk = False
            PublicVariables.iLog.SaveErrLog("cApplication.vb", "EraseScalesTotals", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
            njex = Nothing
            Return -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Rebuilds lvProgress with Scale, IP and Status columns. Scale and IP are each half of
    ''' Panel1's width, and Status takes Panel2's full width. It then adds one row for
    ''' mSelectedScale and reports the outcome in a message box.
    ''' </summary>
    Function TryToConnectTomPelravio() As Long
        Try
            Dim li As ListViewItem
            Dim CallResult As Integer

            frmMain.lvProgress.Clear()
            frmMain.lvProgress.Columns.Clear()
            frmMain.lvProgress.View = View.Details
            frmMain.lvProgress.LabelEdit = False
            frmMain.lvProgress.AllowColumnReorder = True
            frmMain.lvProgress.CheckBoxes = False
            frmMain.lvProgress.FullRowSelect = True
            frmMain.lvProgress.GridLines = False
            frmMain.lvProgress.HideSelection = False
            frmMain.lvProgress.MultiSelect = False
            frmMain.lvProgress.Columns.Add("Scale", CInt(frmMain.SplitContainer1.Panel1.Width / 2))
            frmMain.lvProgress.Columns.Add("IP", CInt(frmMain.SplitContainer1.Panel1.Width / 2))
            frmMain.lvProgress.Columns.Add("Status", CInt(frmMain.SplitContainer1.Panel2.Width))

            ' Items.Insert at index 0 puts the row at the top of the freshly cleared list.
            li = frmMain.lvProgress.Items.Insert(0, mSelectedScale.Name)
            li.SubItems.Add(mSelectedScale.IpAdress)
            li.SubItems.Add("Trying To Connect To mPelravio")
            frmMain.Cursor = Cursors.WaitCursor
            EuroScale.Reset()

            If CallResult <> 0 Then
                MsgBox(ErrorDescription(100 + CallResult))
                frmMain.Cursor = Cursors.Default
                EuroScale.Reset()
                mOk = False
                Exit Function
            Else
                MsgBox("connected")
                EuroScale.Reset()
                mOk = True
            End If
        Catch ex As Exception
            frmMain.Cursor = Cursors.Default
            Dim njex As Exception = ex
            mOk = False
            MsgBox(ex.Message)
            PublicVariables.iLog.SaveErrLog("cApplication.vb", "TryToConnectTomPelravio", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
            njex = Nothing
            Return -1
        Finally
            If TryToConnectTomPelravio <> -1 Then TryToConnectTomPelravio = 0L
        End Try
    End Function

    ''' <summary>
    ''' Only records CopyObject in mSourceObject, and no data is copied by this call.
    ''' </summary>
    Function Copy(CopyObject As String) As Long
        Try
            mSourceObject = CopyObject
        Catch ex As Exception
            Dim njex As Exception = ex
            mOk = False
            PublicVariables.iLog.SaveErrLog("cApplication.vb", "Copy", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
            njex = Nothing
            Return -1
        Finally
            Copy = 0
        End Try
    End Function

End Class
