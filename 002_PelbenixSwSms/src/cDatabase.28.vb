' Loads the free texts, or the headings and legends, that are linked to a section or to a scale,
' and lays them out in a ListView with one list row for each text slot of each record. Both
' functions follow the same path. They reset the list's columns, build a SELECT on the link table
' chosen by the IDs, fill a new DataSet through the shared adapter, and then expand each record
' according to the type of the currently selected scale. Each list row carries the record ID in
' its Tag and a slot key such as FTX<3> or LEG<2> in the Tag of its first cell, so a row can be
' traced back to a table column. The command and DataSet fields are shared with the rest of the
' class and are replaced on each call, so they only ever hold the latest list's query and rows.
Option Explicit On
Option Infer Off

Imports System.Data.OleDb
Imports Pelbenix.Sw.Dcs
Imports Pelbenix.Sw.Sms.cShare

Partial Public Class cDatabase
#Region "Private Fields"
#End Region

#Region "Private Objects"

#End Region


    ''' <summary>
    ''' Returns 0 when the list has been built and -1 after any exception, which is logged and also
    ''' clears mOk. When LV is Nothing the query still runs and its rows are read, but nothing is
    ''' displayed and the result is still 0.
    ''' </summary>
    Public Function ListFreeTexts(ByVal LV As ListView, ShopID As Long, SectionID As Long, ScaleID As Long) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "ListFreeTexts", "", "", "", Nothing)

        ' Without a connection the call ends before the list is touched, so the list keeps its old
        ' contents; Nothing returned as a Long becomes 0.
        If Not IsConnected Then Return Nothing
        Try
            If LV Is Nothing = False Then
                ' The list is hidden while it is rebuilt and shown again when the call ends.
                LV.Visible = False
                LV.Clear()
                LV.Columns.Clear()
                LV.View = View.Details
                LV.LabelEdit = False
                LV.AllowColumnReorder = True
                LV.CheckBoxes = False
                LV.FullRowSelect = True
                LV.GridLines = False
                LV.HideSelection = False
                LV.MultiSelect = False
                ' The first column holds a localized slot label fetched by number, and the second
                ' holds the trimmed text; widths are in pixels.
                LV.Columns.Add(EpCom.MUI.UiText(1263), 80)
                LV.Columns.Add("Text", 250)
            End If


            ' A new command and a new DataSet replace the shared ones, so no rows from an earlier
            ' call are mixed into this one.
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet
            ' The scale link table wins when both IDs are set. SectionID 4 with ScaleID 0 reads
            ' the section links for section 4, while SectionID 4 with ScaleID 9 reads the scale
            ' links for scale 9. Both branches need a nonzero SectionID.
            If SectionID <> 0 And ScaleID = 0 Then EpCom_OleDBCommand.CommandText = "SELECT * FROM FreeTexts WHERE ID IN (SELECT FreeTextsId FROM SectionsFreeTextss WHERE SectionID = " & SectionID.ToString & ")"
            If SectionID <> 0 And ScaleID <> 0 Then EpCom_OleDBCommand.CommandText = "SELECT * FROM FreeTexts WHERE ID IN (SELECT FreeTextsId FROM ScalesFreeTexts WHERE ScaleID = " & ScaleID.ToString & ")"

            EpCom_OleDBCommand.CommandType = CommandType.Text ' imposta come testo

            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The shared adapter is pointed at the new command each time, so whichever list was
            ' loaded last decides its select command.
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand

            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "FreeTexts") ' recupera le righe dalla tabella ( DataSet)  

            ' Tables(0) is the table that Fill just named FreeTexts. Each record becomes a whole
            ' group of list rows, so two EuroScale records give 20 rows, and all ten rows in a
            ' group share that record's ID as Tag.
            For Each Row As DataRow In EpCom_DataSet.Tables(0).Rows

                If LV Is Nothing = False Then
                    Dim LviAdded As ListViewItem

                    ' Only EuroScale gets items here. Pelravio scales leave the list empty, and other
                    ' types add nothing.
                    Select Case EpCom.SelectedScale.Type
                        Case cScale.ScaleType.EuroScale
                            ' Slot n shows the label plus n, the trimmed value of the matching
                            ' Freetext column and the key FTX<n>. A DBNull in one of these columns
                            ' makes CStr throw, which sends the call to the Catch and leaves the
                            ' rows added so far in the list.
                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1544) & " 1")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Freetext01"))))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "FTX<1>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1544) & " 2")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Freetext02"))))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "FTX<2>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1544) & " 3")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Freetext03"))))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "FTX<3>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1544) & " 4")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Freetext04"))))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "FTX<4>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1544) & " 5")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Freetext05"))))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "FTX<5>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1544) & " 6")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Freetext06"))))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "FTX<6>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1544) & " 7")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Freetext07"))))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "FTX<7>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1544) & " 8")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Freetext08"))))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "FTX<8>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1544) & " 9")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Freetext09"))))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "FTX<9>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1544) & " 10")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Freetext10"))))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "FTX<10>"
                        Case cScale.ScaleType.Pelravio
                            ' niente per ora
                    End Select
                End If
            Next
            If LV Is Nothing = False Then LV.Visible = True
            ' Assigning to the function name sets the result to 0. Finally still runs before that
            ' value is returned.
            ListFreeTexts = 0

        Catch ex As Exception
            ' mOk is a flag shared across the class. The failure is recorded there as well as in
            ' the error log, together with the machine name and the user name.
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "ListFreeTexts", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            ' Finally runs after Return -1 as well as after a normal exit, so an error partway
            ' through still leaves a visible, partly filled list.
            If LV Is Nothing = False Then LV.Visible = True
        End Try
    End Function

    ''' <summary>
    ''' Works like ListFreeTexts on the headings and legends records, with a third column showing
    ''' the font value stored for each slot. It returns 0 on success and -1 after a logged
    ''' exception; without a connection it returns 0 and leaves the list untouched.
    ''' </summary>
    Public Function ListHeadingsLegends(ByVal LV As ListView, ShopID As Long, SectionID As Long, ScaleID As Long) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "ListHeadingsLegends", "", "", "", Nothing)

        If Not IsConnected Then Return Nothing
        Try
            If LV Is Nothing = False Then
                LV.Visible = False
                LV.Clear()
                LV.Columns.Clear()
                LV.View = View.Details
                LV.LabelEdit = False
                LV.AllowColumnReorder = True
                LV.CheckBoxes = False
                LV.FullRowSelect = True
                LV.GridLines = False
                LV.HideSelection = False
                LV.MultiSelect = False
                LV.Columns.Add(EpCom.MUI.UiText(1263), 80)
                LV.Columns.Add("Text", 200)
                ' The third column gets its own localized header and holds the FontHnn or FontLnn
                ' value of the slot on the same row.
                LV.Columns.Add(EpCom.MUI.UiText(1208), 80)
            End If


            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet
            ' The link table is chosen as in ListFreeTexts: the scale links when ScaleID is
            ' nonzero, otherwise the section links, and in either case only when SectionID is
            ' nonzero.
            If SectionID <> 0 And ScaleID = 0 Then EpCom_OleDBCommand.CommandText = "SELECT * FROM HeadingsLegends WHERE ID IN (SELECT HeadingsLegendsId FROM SectionsHeadingsLegends WHERE SectionID = " & SectionID.ToString & ")"
            If SectionID <> 0 And ScaleID <> 0 Then EpCom_OleDBCommand.CommandText = "SELECT * FROM HeadingsLegends WHERE ID IN (SELECT HeadingsLegendsId FROM ScalesHeadingsLegends WHERE ScaleID = " & ScaleID.ToString & ")"

            EpCom_OleDBCommand.CommandType = CommandType.Text ' imposta come testo

            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand

            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "HeadingsLegends") ' recupera le righe dalla tabella ( DataSet)  

            ' Each record is expanded on its own, so rows from several records follow one another
            ' in the order the DataSet returned them.
            For Each Row As DataRow In EpCom_DataSet.Tables(0).Rows
                If LV Is Nothing = False Then
                    Dim LviAdded As ListViewItem

                    Select Case EpCom.SelectedScale.Type
                        Case cScale.ScaleType.EuroScale
                            ' EuroScale gives ten rows per record: headings 1 to 5 keyed HED<1> to
                            ' HED<5>, then legends 1 to 5 keyed LEG<1> to LEG<5>. Each row pairs a
                            ' text with the font column of the same number.
                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1166) & " 1")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Heading01"))))
                            LviAdded.SubItems.Add(Row("FontH01"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "HED<1>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1166) & " 2")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Heading02"))))
                            LviAdded.SubItems.Add(Row("FontH02"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "HED<2>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1166) & " 3")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Heading03"))))
                            LviAdded.SubItems.Add(Row("FontH03"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "HED<3>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1166) & " 4")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Heading04"))))
                            LviAdded.SubItems.Add(Row("FontH04"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "HED<4>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1166) & " 5")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Heading05"))))
                            LviAdded.SubItems.Add(Row("FontH05"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "HED<5>"

                            ' Legends use a different localized label from headings but keep the
                            ' same numbering from 1, so the LEG prefix of the key is what tells
                            ' them apart.
                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1167) & " 1")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Legend01"))))
                            LviAdded.SubItems.Add(Row("FontL01"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "LEG<1>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1167) & " 2")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Legend02"))))
                            LviAdded.SubItems.Add(Row("FontL02"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "LEG<2>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1167) & " 3")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Legend03"))))
                            LviAdded.SubItems.Add(Row("FontL03"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "LEG<3>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1167) & " 4")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Legend04"))))
                            LviAdded.SubItems.Add(Row("FontL04"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "LEG<4>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1167) & " 5")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Legend05"))))
                            LviAdded.SubItems.Add(Row("FontL05"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "LEG<5>"
                        ' Pelravio lists only headings 1 to 3 and legend 1, with blank rows inserted
                        ' after headings 2 and 3.
                        Case cScale.ScaleType.Pelravio
                            ' One Pelravio record gives six rows in this order: heading 1, heading
                            ' 2, blank, heading 3, blank, legend 1. Headings 4 and 5 and legends 2
                            ' to 5 are never read for this type.
                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1166) & " 1")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Heading01"))))
                            LviAdded.SubItems.Add(Row("FontH01"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "HED<1>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1166) & " 2")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Heading02"))))
                            LviAdded.SubItems.Add(Row("FontH02"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "HED<2>"

                            ' The spacer row still carries the record ID, but its key HED<0> names
                            ' no heading slot, so a reader of the key can tell it from a real
                            ' heading.
                            LviAdded = LV.Items.Add(" ")
                            LviAdded.SubItems.Add(" ")
                            LviAdded.SubItems.Add(" ")
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "HED<0>"

                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1166) & " 3")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Heading03"))))
                            LviAdded.SubItems.Add(Row("FontH03"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "HED<3>"

                            LviAdded = LV.Items.Add(" ")
                            LviAdded.SubItems.Add(" ")
                            LviAdded.SubItems.Add(" ")
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "HED<0>"

                            ' Only the first legend is listed for Pelravio. A DBNull in Heading or
                            ' Legend text stops the group here through the Catch, just as for
                            ' EuroScale.
                            LviAdded = LV.Items.Add(EpCom.MUI.UiText(1167) & " 1")
                            LviAdded.SubItems.Add(Trim(CStr(Row("Legend01"))))
                            LviAdded.SubItems.Add(Row("FontL01"))
                            LviAdded.Tag = Row("ID")
                            LviAdded.SubItems(0).Tag = "LEG<1>"

                    End Select
                End If
            Next
            ' The list is shown here on success, and the Finally below shows it again whatever the
            ' outcome.
            If LV Is Nothing = False Then LV.Visible = True
            ListHeadingsLegends = 0

        Catch ex As Exception
            ' The error log records the function name, so a failure in this list can be told apart
            ' from one in ListFreeTexts.
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "ListHeadingsLegends", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If LV Is Nothing = False Then LV.Visible = True
        End Try
    End Function

End Class
