' Moves data between this application and the connected weighing scales. Articles are read from a
' scale into the data store, and a date, a packing date, VAT rates, tares or offer banners are
' written to one scale. Each send method inserts its own row at the top of frmMain.lvProgress and
' fills the chosen driver (mPelravio, mDallaza or EuroScale) with the scale's connection settings.
' It then opens the link, writes, shows the outcome in that row and closes or resets the driver.
' The methods share the SendingNow busy flag and the mOk result flag with the rest of the class.
' Each returns -1 when an exception was caught and logged and 0 otherwise, so a failed scale reply
' shows only in the progress row and, for the VAT, tare and offer sends, in mOk.
Imports System.Data.OleDb
Imports Pelbenix.Sw.Tools

Partial Public Class cApplication

#Region "Declarations"

#End Region

#Region "Custom Events"

#End Region

#Region "Properties"

#End Region

#Region "Methods"

  ''' <summary>
  ''' Imports the articles stored in a scale. Each article read is stamped with the current shop,
  ''' section and scale selection and saved as a new article. The application is then restarted
  ''' through Start and the scale's article list is redrawn in frmMain.lvContent. Nothing is saved
  ''' when Articles.OK is False, and mOk changes only on the exception path.
  ''' </summary>
  Public Function ReadScalesArticles() As Long
    ' While another scale operation holds SendingNow this returns the default 0 at once; it sits
    ' outside the Try, so no Finally or logging runs.
    If SendingNow Then Exit Function
    Try
      SendingNow = True
      Dim Articles As New cArticles

      '>Read Articles from Store
      Articles.ReadScale()

      If Articles.OK Then
        For Each Article As cArticle In Articles

          ' Shop, section and scale come from the current selection, not from the data read, so
          ' the articles are filed under whatever is selected when this is called.
          Article.ShopID = mSelectedShop.Id
          Article.Section = mSelectedSection
          Article.Scale = mSelectedScale
          Article.Importing = True
          ' Importing and the collection's ImportOption travel with each article into AddArticle,
          ' which is called with both flags False.
          Article.ImportOption = Articles.ImportOption
          '>Save new article imported from Scale
          PublicVariables.DataStore.AddArticle(Article, False, False)
        Next

        ' Start runs only after every article has been added. The listing afterwards uses
        ' EpCom.SelectedScale, a separate selection from the mSelectedScale stamped on the
        ' articles above.
        Me.Start()

        PublicVariables.EpCom.ListArticles_Scale(frmMain.lvContent, PublicVariables.EpCom.SelectedScale.Id)

      Else

      End If

      SendingNow = False

    Catch ex As Exception
      ' Every method's Catch clears SendingNow and restores the cursor so later scale operations
      ' are not blocked, sets mOk False and logs the exception through iLog.
      SendingNow = False
      frmMain.Cursor = Cursors.Default
      mOk = False
      Call PublicVariables.iLog.SaveErrLog("cApplication.vb", "ReadScalesArticles", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
      ' Return -1 sets the function result before the Finally runs, so the check in the Finally
      ' leaves it at -1.
      Return -1
    Finally
      ' Any result other than -1, including the implicit 0 of an early Exit Function inside the
      ' Try, ends as 0.
      If ReadScalesArticles <> -1 Then ReadScalesArticles = 0
    End Try

  End Function

  ''' <summary>
  ''' Sends a date and a time to one scale and shows the result as a new top row in the progress
  ''' list. Only Pelravio scales are actually written. For a EuroScale the method returns right after
  ''' the status row is added.
  ''' </summary>
  Public Function SendScalesDateTime(ByVal ScaleDate As Date, ByVal ScaleTime As Date, ByVal Scale As cScale) As Long
    If SendingNow Then Exit Function
    Try
      SendingNow = True
      ' Row layout for a Pelravio scale: item text is the scale name, SubItems(1) is the port, and
      ' SubItems(2) is the status text that is overwritten below.
      With frmMain.lvProgress.Items.Insert(0, Scale.Name)
        ' Result first holds the RequestScale reply and is then replaced by the SetDateTime reply
        ' without the first being checked.
        Dim Result As Integer
        Select Case Scale.Type
          Case cScale.ScaleType.EuroScale
          Case cScale.ScaleType.Pelravio  '>Pelravio
            .SubItems.Add(Scale.RS232PortName)
            mPelravio.PortName = Scale.RS232PortName
            mPelravio.BaudRate = Scale.RS232BaudRate
            mPelravio.Parity = Scale.RS232Parity
            mPelravio.DataBits = Scale.RS232DataBits
            mPelravio.StopBits = Scale.RS232StopBits
            ' The scale number is sent as text padded to at least two digits, e.g. 7 becomes "07"
            ' while 123 stays "123".
            mPelravio.ScaleNumber = Scale.Number.ToString.PadLeft(2, "0")
        End Select

        ' For a Pelravio scale this status text becomes SubItems(2), after the port column, which
        ' is the index overwritten with the outcome below.
        .SubItems.Add(MUI.UiText(1323) & " " & MUI.UiText(1331) & " .... ")

        frmMain.Cursor = Cursors.WaitCursor

        ' The EuroScale case leaves here with the cursor restored and SendingNow cleared. The row
        ' keeps its sending text, mOk is left as it was, and the Finally makes the result 0.
        Select Case Scale.Type
          Case cScale.ScaleType.EuroScale
            frmMain.Cursor = Cursors.Default
            SendingNow = False
            Exit Function
          Case cScale.ScaleType.Pelravio  '>Pelravio
            Result = mPelravio.RequestScale
        End Select

        frmMain.Cursor = Cursors.Default

        Select Case Scale.Type
          Case cScale.ScaleType.EuroScale
          Case cScale.ScaleType.Pelravio  '>Pelravio
            Result = mPelravio.SetDateTime(ScaleDate, ScaleTime)
            If Result <> 0 Then
              ' The error code is shown with at least two digits, e.g. code 5 reads "Error: 05".
              .SubItems(2).Text = MUI.UiText(1333) & "  Error: " & Result.ToString("00")
            Else
              .SubItems(2).Text = MUI.UiText(1333) & " " & MUI.UiText(1324)
            End If
            ' CloseScale runs after either outcome of SetDateTime.
            mPelravio.CloseScale()
        End Select

      End With


      ' mOk is set True even when SetDateTime returned an error; only the progress row shows the
      ' failure.
      mOk = True

      SendingNow = False

    Catch ex As Exception
      SendingNow = False
      frmMain.Cursor = Cursors.Default
      mOk = False
      Call PublicVariables.iLog.SaveErrLog("cApplication.vb", "SendScalesBarcodesToScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
      Return -1
    Finally
      If SendScalesDateTime <> -1 Then SendScalesDateTime = 0
    End Try
  End Function

  ''' <summary>
  ''' Follows the same flow as SendScalesDateTime but writes the packaging date through
  ''' SetPackagingDate, with UiText entries 1332 and 1334 for the row. A EuroScale again returns
  ''' with only the status row added.
  ''' </summary>
  Public Function SendScalesPackingDate(ByVal PackagingDate As Date, ByVal Scale As cScale) As Long
    If SendingNow Then Exit Function
    Try
      SendingNow = True
      With frmMain.lvProgress.Items.Insert(0, Scale.Name)
        Dim Result As Integer
        Select Case Scale.Type
          Case cScale.ScaleType.EuroScale
          Case cScale.ScaleType.Pelravio  '>Pelravio
            .SubItems.Add(Scale.RS232PortName)
            mPelravio.PortName = Scale.RS232PortName
            mPelravio.BaudRate = Scale.RS232BaudRate
            mPelravio.Parity = Scale.RS232Parity
            mPelravio.DataBits = Scale.RS232DataBits
            mPelravio.StopBits = Scale.RS232StopBits
            mPelravio.ScaleNumber = Scale.Number.ToString.PadLeft(2, "0")
        End Select

        .SubItems.Add(MUI.UiText(1323) & " " & MUI.UiText(1332) & " .... ")

        frmMain.Cursor = Cursors.WaitCursor

        Select Case Scale.Type
          Case cScale.ScaleType.EuroScale
            frmMain.Cursor = Cursors.Default
            SendingNow = False
            Exit Function
          Case cScale.ScaleType.Pelravio  '>Pelravio
            Result = mPelravio.RequestScale
        End Select

        frmMain.Cursor = Cursors.Default

        Select Case Scale.Type
          Case cScale.ScaleType.EuroScale
          Case cScale.ScaleType.Pelravio  '>Pelravio
            ' As in the date send, the RequestScale reply is replaced here, and mOk below is set
            ' True regardless of this result.
            Result = mPelravio.SetPackagingDate(PackagingDate)
            If Result <> 0 Then
              .SubItems(2).Text = MUI.UiText(1334) & "  Error: " & Result.ToString("00")
            Else
              .SubItems(2).Text = MUI.UiText(1334) & " " & MUI.UiText(1324)
            End If
            mPelravio.CloseScale()
        End Select

      End With


      mOk = True

      SendingNow = False

    Catch ex As Exception
      SendingNow = False
      frmMain.Cursor = Cursors.Default
      mOk = False
      Call PublicVariables.iLog.SaveErrLog("cApplication.vb", "SendScalesPackingDate", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
      Return -1
    Finally
      If SendScalesPackingDate <> -1 Then SendScalesPackingDate = 0
    End Try
  End Function

  ''' <summary>
  ''' Sends five VAT rates to a EuroScale, addressed by IP address and port, or to a Pelravio on a
  ''' serial port. With CommonData True the rates come from mCommonScale, otherwise from the scale's
  ''' own VATs; either way they are reloaded from the data store first. Unlike the date sends there
  ''' is no SendingNow check on entry, so this runs even while the flag is set, and it clears the
  ''' flag on every exit.
  ''' </summary>
  Public Function SendScalesVATsToScale(ByVal CommonData As Boolean, ByVal Scale As cScale) As Long
    Dim Result As Integer
    Try
      SendingNow = True

      With frmMain.lvProgress.Items.Insert(0, Scale.Name)
        Dim ScaleVATs As ElbeNix.Garrenia_Vat
        Dim VATs As New cVAT
        Select Case Scale.Type
          Case cScale.ScaleType.EuroScale
            ' For a EuroScale the second column is the IP address instead of a port, so the status
            ' text still lands in SubItems(2) for both types.
            .SubItems.Add(Scale.IpAdress)
          Case cScale.ScaleType.Pelravio  '>Pelravio
            .SubItems.Add(Scale.RS232PortName)
            mPelravio.PortName = Scale.RS232PortName
            mPelravio.BaudRate = Scale.RS232BaudRate
            mPelravio.Parity = Scale.RS232Parity
            mPelravio.DataBits = Scale.RS232DataBits
            mPelravio.StopBits = Scale.RS232StopBits
            mPelravio.ScaleNumber = Scale.Number.ToString.PadLeft(2, "0")
        End Select

        .SubItems.Add(MUI.UiText(1323) & " " & MUI.UiText(1275) & " .... ")

        frmMain.Cursor = Cursors.WaitCursor

        Select Case Scale.Type
          Case cScale.ScaleType.EuroScale      '>EuroScale
            EuroScale.Reset()
            ' A non-zero Configure result is offset by 100 before the ErrorDescription lookup,
            ' keeping connection errors apart from send errors, which use the raw code below. For
            ' example, a Configure result of 2 is shown as ErrorDescription(102).
            Result = EuroScale.Configure(0, 0, Scale.IpAdress & ":" & Scale.Port.ToString())
            If Result <> 0 Then
              .SubItems(2).Text = MUI.UiText(1274) & ": " & ErrorDescription(100 + Result)
              frmMain.Cursor = Cursors.Default
              EuroScale.Reset()
              mOk = False
              SendingNow = False
              ' This exit leaves mOk False but the Finally turns the result into 0, so callers
              ' must read mOk to see that the connection failed.
              Exit Function
            End If
          Case cScale.ScaleType.Pelravio  '>Pelravio
            ' The Pelravio reply is not checked; Result is replaced by WriteVats below.
            Result = mPelravio.RequestScale
        End Select

        frmMain.Cursor = Cursors.Default

        ' ScaleVATs is filled field by field below for the EuroScale, and VATs is pointed at the
        ' chosen existing cVAT for the Pelravio, so the New cVAT made here is replaced in both
        ' branches.
        ScaleVATs = Nothing
        VATs = New cVAT

        ' The rates are reloaded from the database into the chosen VAT object before they are
        ' copied. EuroScale takes the Garrenia_Vat fields, and Pelravio takes the cVAT object.
        If CommonData Then
          PublicVariables.DataStore.GetVATs(mCommonScale.VATs)
          ScaleVATs.type1 = mCommonScale.VATs.Rate(1)
          ScaleVATs.type2 = mCommonScale.VATs.Rate(2)
          ScaleVATs.type3 = mCommonScale.VATs.Rate(3)
          ScaleVATs.type4 = mCommonScale.VATs.Rate(4)
          ScaleVATs.type5 = mCommonScale.VATs.Rate(5)
          VATs = mCommonScale.VATs
        Else
          PublicVariables.DataStore.GetVATs(Scale.VATs)
          ScaleVATs.type1 = Scale.VATs.Rate(1)
          ScaleVATs.type2 = Scale.VATs.Rate(2)
          ScaleVATs.type3 = Scale.VATs.Rate(3)
          ScaleVATs.type4 = Scale.VATs.Rate(4)
          ScaleVATs.type5 = Scale.VATs.Rate(5)
          VATs = Scale.VATs
        End If

        Select Case Scale.Type
          Case cScale.ScaleType.EuroScale
            ' Each driver is reset or closed right after its write, whatever the result.
            Result = EuroScale.Send_Vat(ScaleVATs)
            EuroScale.Reset()
          Case cScale.ScaleType.Pelravio  '>Pelravio
            Result = mPelravio.WriteVats(VATs)
            mPelravio.CloseScale()
        End Select

        If Result <> 0 Then
          ' Send errors pass the raw code to ErrorDescription, without the +100 offset used for
          ' connection errors.
          .SubItems(2).Text = MUI.UiText(1275) & ": " & ErrorDescription(Result)
        Else
          .SubItems(2).Text = MUI.UiText(1275) & " " & MUI.UiText(1324)
        End If
      End With

      ' Unlike the date sends, mOk follows the scale's reply, Send_Vat for a EuroScale and
      ' WriteVats for a Pelravio.
      mOk = (Result = 0)

      SendingNow = False

    Catch ex As Exception
      SendingNow = False
      frmMain.Cursor = Cursors.Default
      mOk = False
      Call PublicVariables.iLog.SaveErrLog("cApplication.vb", "SendScalesVATsToScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
      Return -1
    Finally
      If SendScalesVATsToScale <> -1 Then SendScalesVATsToScale = 0
    End Try

    ' Reached only when the Try ends normally; the Finally has already set the result to 0, so
    ' this returns the same value.
    Return 0
  End Function

  ''' <summary>
  ''' Sends the tares to a Pelravio or Dallaza scale. Like the VAT send, it does not check SendingNow on
  ''' entry. For a EuroScale nothing is written and Result stays 0.
  ''' </summary>
  Public Function SendScalesTaresToScale(ByVal CommonData As Boolean, ByVal Scale As cScale, Optional ByVal SendInternalTares As Boolean = False) As Long
    Dim Result As Integer
    Try
      SendingNow = True

      With frmMain.lvProgress.Items.Insert(0, Scale.Name)
        Select Case Scale.Type
          Case cScale.ScaleType.EuroScale
          Case cScale.ScaleType.Pelravio  '>Pelravio
            .SubItems.Add(Scale.RS232PortName)
            mPelravio.PortName = Scale.RS232PortName
            mPelravio.BaudRate = Scale.RS232BaudRate
            mPelravio.Parity = Scale.RS232Parity
            mPelravio.DataBits = Scale.RS232DataBits
            mPelravio.StopBits = Scale.RS232StopBits
            mPelravio.ScaleNumber = Scale.Number.ToString.PadLeft(2, "0")
          ' DallazaArgeo gets only the serial settings; no scale number is set on mDallaza.
          Case cScale.ScaleType.DallazaArgeo
            .SubItems.Add(Scale.RS232PortName)
            mDallaza.PortName = Scale.RS232PortName
            mDallaza.BaudRate = Scale.RS232BaudRate
            mDallaza.Parity = Scale.RS232Parity
            mDallaza.DataBits = Scale.RS232DataBits
            mDallaza.StopBits = Scale.RS232StopBits
        End Select

        .SubItems.Add(MUI.UiText(1323) & " " & MUI.UiText(1341) & " .... ")

        frmMain.Cursor = Cursors.WaitCursor

        Select Case Scale.Type
          Case cScale.ScaleType.EuroScale
          Case cScale.ScaleType.Pelravio  '>Pelravio
            Result = mPelravio.RequestScale
          Case cScale.ScaleType.DallazaArgeo
            Result = mDallaza.RequestScale
        End Select

        ' This adds one more column. For a serial scale the row becomes name, port, sending text,
        ' this text, and the SubItems(2) overwritten below is the sending text. For a EuroScale
        ' there is no port column, so SubItems(2) is this text, and it becomes the success text
        ' because Result is still 0.
        .SubItems.Add(MUI.UiText(1325) & " ....")

        frmMain.Cursor = Cursors.Default

        ' With CommonData True nothing is reloaded and Scale.Tares is sent as currently held;
        ' mCommonScale is not used for tares. Otherwise the scale's tares are refreshed from the
        ' data store first.
        If CommonData Then
        Else
          PublicVariables.DataStore.GetTares(Scale.Tares)
        End If

        Select Case Scale.Type
          Case cScale.ScaleType.EuroScale
          Case cScale.ScaleType.Pelravio  '>Pelravio
            Result = mPelravio.WriteTares(Scale.Tares)
            mPelravio.CloseScale()
          Case cScale.ScaleType.DallazaArgeo
            ' Dallaza receives the whole scale and decides from SendInternalTares which tares to
            ' write. It is not closed here.
            Result = mDallaza.WriteTares(Scale, SendInternalTares)
        End Select

        If Result <> 0 Then
          .SubItems(2).Text = MUI.UiText(1196) & ": " & ErrorDescription(Result)
        Else
          .SubItems(2).Text = MUI.UiText(1196) & " " & MUI.UiText(1342)
        End If
      End With

      ' For a EuroScale mOk ends True, since no write took place and Result kept its default 0.
      mOk = (Result = 0)

      SendingNow = False

    Catch ex As Exception
      SendingNow = False
      frmMain.Cursor = Cursors.Default
      mOk = False
      Call PublicVariables.iLog.SaveErrLog("cApplication.vb", "SendScalesTaresToScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
      Return -1
    Finally
      If SendScalesTaresToScale <> -1 Then SendScalesTaresToScale = 0
    End Try
  End Function

  ''' <summary>
  ''' Sends the offer banner and ten offer lines only through EuroScale. Scale.Type is not checked,
  ''' so every scale passed here is addressed by IpAdress and Port. The SendingNow guard returns 0
  ''' untouched while another send is running.
  ''' </summary>
  Public Function SendScalesOffersToScale(ByVal CommonData As Boolean, ByVal Scale As cScale) As Long
    If SendingNow Then Exit Function

    Dim Result As Integer
    Try
      SendingNow = True

      With frmMain.lvProgress.Items.Insert(0, Scale.Name)
        .SubItems.Add(Scale.IpAdress)

        .SubItems.Add(MUI.UiText(1323) & " " & MUI.UiText(1276) & " ....")

        frmMain.Cursor = Cursors.WaitCursor

        ' Reset is called before Configure and again after each outcome, whether the configure or
        ' the send failed.
        EuroScale.Reset()
        Result = EuroScale.Configure(0, 0, Scale.IpAdress & ":" & Scale.Port.ToString())
        If Result <> 0 Then
          .SubItems(2).Text = MUI.UiText(1276) & ": " & ErrorDescription(100 + Result)
          frmMain.Cursor = Cursors.Default
          EuroScale.Reset()
          mOk = False
          SendingNow = False
          ' As in the VAT send, this exit leaves mOk False and returns 0 through the Finally.
          Exit Function
        End If

        frmMain.Cursor = Cursors.Default

        Dim Offers As New ElbeNix.Garrenia_Publi
        ' New String(10) {} makes eleven slots, 0 to 10. Slot 0 is never filled, and the lines use
        ' 1 to 10, matching the indices read from the offer source.
        Offers.Offers = New String(10) {}

        If CommonData Then
          PublicVariables.DataStore.GetOffers(mCommonScale.Offers)
          ' Mode and Status are always 1; only Number, Banner and the ten lines depend on the
          ' chosen source.
          Offers.Mode = 1
          Offers.Number = mCommonScale.Number
          Offers.Status = 1
          Offers.Banner = mCommonScale.Offers.Banner
          Offers.Offers(1) = mCommonScale.Offers(1)
          Offers.Offers(2) = mCommonScale.Offers(2)
          Offers.Offers(3) = mCommonScale.Offers(3)
          Offers.Offers(4) = mCommonScale.Offers(4)
          Offers.Offers(5) = mCommonScale.Offers(5)
          Offers.Offers(6) = mCommonScale.Offers(6)
          Offers.Offers(7) = mCommonScale.Offers(7)
          Offers.Offers(8) = mCommonScale.Offers(8)
          Offers.Offers(9) = mCommonScale.Offers(9)
          Offers.Offers(10) = mCommonScale.Offers(10)
        Else
          PublicVariables.DataStore.GetOffers(Scale.Offers)
          Offers.Mode = 1
          Offers.Number = Scale.Number
          Offers.Status = 1
          Offers.Banner = Scale.Offers.Banner
          Offers.Offers(1) = Scale.Offers(1)
          Offers.Offers(2) = Scale.Offers(2)
          Offers.Offers(3) = Scale.Offers(3)
          Offers.Offers(4) = Scale.Offers(4)
          Offers.Offers(5) = Scale.Offers(5)
          Offers.Offers(6) = Scale.Offers(6)
          Offers.Offers(7) = Scale.Offers(7)
          Offers.Offers(8) = Scale.Offers(8)
          Offers.Offers(9) = Scale.Offers(9)
          Offers.Offers(10) = Scale.Offers(10)
        End If

        ' This pass replaces only the listed lowercase accented letters with plain ones, e.g.
        ' "café" becomes "cafe". Uppercase letters and the banner are left as they are.
        If Scale.RemoveOnlyCharacters_Dlzne Then
          ' If an offer line is Nothing its Replace throws and the empty Catch drops it. That line
          ' and all later ones keep their accents, while earlier lines stay converted.
          Try
            Offers.Offers(1) = Offers.Offers(1).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(2) = Offers.Offers(2).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(3) = Offers.Offers(3).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(4) = Offers.Offers(4).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(5) = Offers.Offers(5).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(6) = Offers.Offers(6).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(7) = Offers.Offers(7).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(8) = Offers.Offers(8).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(9) = Offers.Offers(9).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(10) = Offers.Offers(10).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
          Catch ex As Exception

          End Try
        End If

        ' This pass runs after the Dlzne pass when both flags are set. ä and ô are in both lists,
        ' so a second pass finds none left. For example, "čaj" becomes "caj", and the same Nothing
        ' handling applies.
        If Scale.RemoveOnlyCharacters_Makcene Then
          Try
            Offers.Offers(1) = Offers.Offers(1).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(2) = Offers.Offers(2).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(3) = Offers.Offers(3).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(4) = Offers.Offers(4).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(5) = Offers.Offers(5).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(6) = Offers.Offers(6).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(7) = Offers.Offers(7).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(8) = Offers.Offers(8).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(9) = Offers.Offers(9).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
            Offers.Offers(10) = Offers.Offers(10).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
          Catch ex As Exception

          End Try
        End If

        ' Send_Banners receives the whole structure in one call; its reply decides the status text
        ' and mOk.
        Result = EuroScale.Send_Banners(Offers)

        If Result <> 0 Then
          .SubItems(2).Text = MUI.UiText(1276) & ": " & ErrorDescription(Result)
        Else
          .SubItems(2).Text = MUI.UiText(1276) & " " & MUI.UiText(1324)
        End If
        EuroScale.Reset()
      End With

      mOk = (Result = 0)

      SendingNow = False

    Catch ex As Exception
      SendingNow = False
      frmMain.Cursor = Cursors.Default
      mOk = False
      Call PublicVariables.iLog.SaveErrLog("cApplication.vb", "SendScalesOffersToScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
      Return -1
    Finally
      If SendScalesOffersToScale <> -1 Then SendScalesOffersToScale = 0
    End Try
  End Function

#End Region

End Class
