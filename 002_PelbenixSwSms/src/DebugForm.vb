''' <summary>
''' A manual test form that drives a Garrenia instance against the scale chosen in
''' EpCom.SelectedScale and appends each request and its return code to txtResults. Each button
''' handler creates its own instance, resets it, configures it with the scale's address and port
''' joined as "address:port", then issues one or more commands. A return of 0 is logged alone. Any
''' other code is followed by the text from EpCom.ErrorDescription at index 100 plus the code.
''' Exceptions are caught inside each handler and appended as text, so the form stays open after a
''' failure.
''' </summary>
Public Class DebugForm

    ''' <summary>
    ''' Nothing carries over between clicks, because every command handler builds and configures its
    ''' own Garrenia instance.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnEraseItem_Click(sender As Object, e As EventArgs) Handles btnEraseItem.Click
        ' Parsed inside the Try, so non-numeric or out-of-range text is caught by the handler
        ' below and shown in the results box.
        Dim Mode As Integer
        Dim Number As Integer
        Dim DllOk As New ElbeNix.Garrenia
        Dim ErrPs As Integer = -1
        Try
            ' CInt rounds decimal text to the nearest integer, with ties going to the even number,
            ' so "2.5" sends 2 and "3.5" sends 4.
            Mode = CInt(txtEraseItemMode.Text)
            Number = CInt(txtEraseItemNumber.Text)

            ' Each click builds a fresh Garrenia instance, then resets it and configures it with the
            ' selected scale as "address:port" before any item command.
            DllOk.Reset()
            txtResults.Text += "EUROSCALE > Configure :" & (EpCom.SelectedScale.IpAdress & ":" & EpCom.SelectedScale.Port.ToString) & vbCrLf
            ' The two zeros and the "address:port" text are passed as given, and the same endpoint
            ' string is logged just before the call.
            ErrPs = DllOk.Configure(0, 0, (EpCom.SelectedScale.IpAdress & ":" & EpCom.SelectedScale.Port.ToString))
            If (ErrPs = 0) Then
                txtResults.Text += "RESULT > " & ErrPs.ToString & vbCrLf
            Else
                ' A nonzero code is shifted by 100 before the lookup, so a return of -2 reads
                ' entry 98 and a return of 3 reads entry 103.
                txtResults.Text += "RESULT > " & ErrPs.ToString & " # " & EpCom.ErrorDescription(100 + ErrPs) & vbCrLf
            End If

            txtResults.Text += "EUROSCALE > Erase_Item :" & (Mode.ToString & ":" & Number.ToString) & vbCrLf
            ' Erase_Item runs whatever Configure returned, and its own code is logged in the same
            ' way.
            ErrPs = DllOk.Erase_Item(Mode, Number)
            If (ErrPs = 0) Then
                txtResults.Text += "RESULT > " & ErrPs.ToString & vbCrLf
            Else
                txtResults.Text += "RESULT > " & ErrPs.ToString & " # " & EpCom.ErrorDescription(100 + ErrPs) & vbCrLf
            End If

        Catch ex As Exception
            ' Parse errors land here before Reset, so in that case no scale call is made at all.
            txtResults.Text += "EXCEPTION > " & ex.Message & vbCrLf
        End Try
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Empties the single log that every handler appends to with a trailing line break.
        txtResults.Text = ""
    End Sub

    ''' <summary>
    ''' Nothing is prepared on load, because the target scale is read from EpCom.SelectedScale at
    ''' each click.
    ''' </summary>
    Private Sub DebugForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Runs a fixed sequence: configure, send a traceability record, query an item, then send a
    ''' card. A nonzero code at one step does not stop the next; only an exception ends the
    ''' sequence.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim DllOk As New ElbeNix.Garrenia
        Dim ErrPs As Integer = -1
        Try

            DllOk.Reset()
            txtResults.Text += "EUROSCALE > Configure :" & (EpCom.SelectedScale.IpAdress & ":" & EpCom.SelectedScale.Port.ToString) & vbCrLf
            ' This is the same configure step as for erasing, but this log uses "RESULT :" where
            ' the erase log uses "RESULT >".
            ErrPs = DllOk.Configure(0, 0, (EpCom.SelectedScale.IpAdress & ":" & EpCom.SelectedScale.Port.ToString))
            If (ErrPs = 0) Then
                txtResults.Text += "RESULT : " & ErrPs.ToString & vbCrLf
            Else
                txtResults.Text += "RESULT : " & ErrPs.ToString & " # " & EpCom.ErrorDescription(100 + ErrPs) & vbCrLf
            End If



            '  Trazabilidad
            '------------------------------------------------------------------------------------------------------------------
            Dim Traza As ElbeNix.Trazabilidad
            ' The record gets code 1, a fixed id text and a 41-entry description array labelled 00
            ' through 40.
            Traza.Code = 1
            Traza.Id = "Trazabilidad ID"
            Traza.DescTraza = {"Trazabilidad-00**********", "Trazabilidad-01**********", "Trazabilidad-02**********", "Trazabilidad-03**********", "Trazabilidad-04**********", _
                                                "Trazabilidad-05**********", "Trazabilidad-06**********", "Trazabilidad-07**********", "Trazabilidad-08**********", "Trazabilidad-09**********", _
                                                "Trazabilidad-10**********", "Trazabilidad-11**********", "Trazabilidad-12**********", "Trazabilidad-13**********", "Trazabilidad-14**********", _
                                                "Trazabilidad-15**********", "Trazabilidad-16**********", "Trazabilidad-17**********", "Trazabilidad-18**********", "Trazabilidad-19**********", _
                                                "Trazabilidad-20**********", "Trazabilidad-21**********", "Trazabilidad-22**********", "Trazabilidad-23**********", "Trazabilidad-24**********", _
                                                "Trazabilidad-25**********", "Trazabilidad-26**********", "Trazabilidad-27**********", "Trazabilidad-28**********", "Trazabilidad-29**********", _
                                                "Trazabilidad-30**********", "Trazabilidad-31**********", "Trazabilidad-32**********", "Trazabilidad-33**********", "Trazabilidad-34**********", _
                                                "Trazabilidad-35**********", "Trazabilidad-36**********", "Trazabilidad-37**********", "Trazabilidad-38**********", "Trazabilidad-39**********", "Trazabilidad-40**********"}
            ErrPs = DllOk.send_Trazabilidad(Traza)
            If (ErrPs = 0) Then
                txtResults.Text += "RESULT Trazabilidad : " & ErrPs.ToString & vbCrLf
            Else
                txtResults.Text += "RESULT Trazabilidad : " & ErrPs.ToString & " # " & EpCom.ErrorDescription(100 + ErrPs) & vbCrLf
            End If

            '  Query_Item_GA  devuelve el peso y  desc traza del último animal trazado
            '  -----------------------------------------------------------------------------------------------------------------------
            Dim aTraza As New ElbeNix.Garrenia_FullItem
            aTraza.Code = 1
            Dim strDesc As String = ""
            ' The string returned for arguments 1 and 0 is appended unchanged, with no error-code
            ' lookup, even if it is empty.
            strDesc = DllOk.Query_Item_GA(1, 0)
            txtResults.Text += "RESULT Query_Item_GA : " & strDesc & vbCrLf


            '  BovinCard
            '------------------------------------------------------------------------------------------------------------------
            Dim BovineCard As New ElbeNix.Garrenia_Card
            ' Only Number and Age are set on the card before it is sent.
            BovineCard.Number = 1
            BovineCard.Age = 2
            ErrPs = DllOk.Send_Card(BovineCard)
            If (ErrPs = 0) Then
                txtResults.Text += "RESULT BovineCard : " & ErrPs.ToString & vbCrLf
            Else
                txtResults.Text += "RESULT BovineCard : " & ErrPs.ToString & " # " & EpCom.ErrorDescription(100 + ErrPs) & vbCrLf
            End If


        Catch ex As Exception
            ' Log lines from steps that already ran stay in place above this message.
            txtResults.Text += "EXCEPTION : " & ex.Message & vbCrLf
        End Try
    End Sub
End Class
