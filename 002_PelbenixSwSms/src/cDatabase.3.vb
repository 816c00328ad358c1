' Migrates an existing OLE DB database to schema 2.0. It adds three tare tables, new Articles and
' Scales columns, and a second T-prefixed set of layout columns on Labels, then writes '2.0' into
' the newest Version row. UpdateToVersion2 runs every statement through one command object, which
' it stores in a class field on the shared class connection; only CommandText changes between
' statements. Each statement sits in its own Try with an empty Catch, so a failing statement, such
' as one that adds an object the database already has, never stops the statements after it. The
' caller gets -1 only when there is no connection or the command setup throws, and 0 otherwise.
Imports System.Data.OleDb


Partial Public Class cDatabase


    ''' <summary>
    ''' Returns 0 once the sequence has run to its end, even when some or all of the schema
    ''' statements failed and were silently skipped, so 0 does not prove that any column or table
    ''' was added. It returns -1 only in two cases: when IsConnected is False, or when the command
    ''' setup throws. The value is produced through the implicit function-name variable, which the
    ''' Finally block checks.
    ''' </summary>
    Public Function UpdateToVersion2() As Long
        'Update DB to Version 2.0

        If AppLogEnabled Then
            ' Logging happens before the connection check, so an attempt made without a connection
            ' is still recorded in the application log.
            PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion2", "", "", "", Nothing)
        End If

        ' When IsConnected is False, nothing is changed and -1 is returned.
        If IsConnected = False Then
            ' This return comes before the Try, so the Finally block below never runs for it and
            ' mOk is left unchanged.
            Return -1
        End If

        ' In practice only the command setup lines can reach the outer Catch, because every
        ' statement below catches and discards its own exception.
        Try

            ' Assigning a new command replaces whatever the shared field held before. Other
            ' members of the class that use EpCom_OleDBCommand later find this object, with the
            ' Version update as its last CommandText.
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            ' IsConnected is the only check made on this connection before use. Every statement
            ' below runs on it with no transaction, so each completed step stays in place even if
            ' a later one fails.
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            ' TARES TABLE
            Try
                ' Tares has to be created before SectionsTares and ScalesTares, because both
                ' declare REFERENCES Tares(ID). Scales must also already exist for this statement
                ' to succeed. COUNTER gives an auto-numbered key, and each row holds ten Long tare
                ' slots and a Selected bit. If Tares already exists, the CREATE throws and is
                ' ignored, and the existing table is not changed to match this definition.
                EpCom_OleDBCommand.CommandText = "CREATE TABLE Tares(ID COUNTER NOT NULL PRIMARY KEY," & _
                    "ScaleID Long REFERENCES Scales(ID),Tare01 Long,Tare02 Long,Tare03 Long,Tare04 Long,Tare05 Long,Tare06 Long,Tare07 Long,Tare08 Long,Tare09 Long,Tare10 Long,Selected BIT )"
                ' The empty Catch discards the exception without logging it, so the error log only
                ' ever shows failures from the outer Catch.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' SECTIONS TARES TABLE
            Try
                ' Links a shop, a section and a tare by their IDs. The statement depends on Shops,
                ' Sections and Tares all existing, so it fails and is skipped if the Tares
                ' creation above did not take effect.
                EpCom_OleDBCommand.CommandText = "CREATE TABLE SectionsTares(ID COUNTER NOT NULL PRIMARY KEY," & _
                "ShopID Long REFERENCES Shops(ID),SectionID Long  REFERENCES Sections(ID),TareId Long REFERENCES Tares(ID))"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' SCALES TARES TABLE
            Try
                ' Same shape as SectionsTares, with ScaleID in place of SectionID, so a tare can
                ' be tied to a scale within a shop.
                EpCom_OleDBCommand.CommandText = "CREATE TABLE ScalesTares(ID COUNTER NOT NULL PRIMARY KEY," & _
                "ShopID Long REFERENCES Shops(ID),ScaleID Long  REFERENCES Scales(ID),TareId Long REFERENCES Tares(ID))"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' ARTICLES TARE NUMBER
            Try
                ' The new column is null in every existing article, so the separate UPDATE that
                ' follows sets it to 0. That UPDATE has its own Try and runs even when this ALTER
                ' fails because the column already exists. A repeat run therefore resets every
                ' article's TareNumber: an article holding 3 before a second run holds 0 after it.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN TareNumber Long;"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' There is no WHERE clause, so every row in Articles is written, including any
                ' value set since an earlier run.
                EpCom_OleDBCommand.CommandText = "UPDATE Articles SET TareNumber = 0;"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' ARTICLES KEY NUMBER
            Try
                ' KeyNumber follows the same add-then-zero pattern as TareNumber, including the
                ' reset of existing values on a repeat run.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN KeyNumber Long;"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Sets every article's KeyNumber to 0, so no row is left with a null in this
                ' column after the migration.
                EpCom_OleDBCommand.CommandText = "UPDATE Articles SET KeyNumber = 0;"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' SCALES RS232 PORT
            Try
                ' Adds the serial port settings to each scale. The port name is text of up to 10
                ' characters. Neither this column nor the four Long columns below get an UPDATE,
                ' unlike the article columns, so existing scales hold null in them.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN RsPortName TEXT(10);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try


            ' SCALES RS232 PORT BAUDRATE
            Try
                ' The baud rate, parity, data bits and stop bits are all stored as plain Long
                ' numbers. Nothing in this method limits them to valid serial settings.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN RsPortBaudRate Long;"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try


            ' SCALES RS232 PORT PARITY
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN RsPortParity Long;"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try


            ' SCALES RS232 PORT DATA BITS
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN RsPortDataBits Long;"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try


            ' SCALES RS232 STOP BITS
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN RsPortStopBits Long;"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' LABELS 
            Try
                ' The Labels columns below describe a label layout. Type and height are stored as
                ' short text (1 and 3 characters), not as numbers, so any code that reads them
                ' receives strings. New columns are appended in execution order, so the final
                ' column order of Labels follows this sequence.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN LabelType TEXT(1);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN LabelHeight TEXT(3);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' LabelDescription allows 250 characters, while the ten Text columns that follow
                ' allow 25 each.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN LabelDescription TEXT(250);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Text1 TEXT(25);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Text2 TEXT(25);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Text3 TEXT(25);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Text4 TEXT(25);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Text5 TEXT(25);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Text6 TEXT(25);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Text7 TEXT(25);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Text8 TEXT(25);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Text9 TEXT(25);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Text10 TEXT(25);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                ' From PluDescription1 through FreeText10, every label field column is declared
                ' TEXT(9).
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PluDescription1 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PluDescription2 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PluDescription3 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PluDescription4 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PluDescription5 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PluDescription6 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PluDescription7 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PluDescription8 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PluDescription9 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PluDescription10 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Weight, Tare, PriceOperations, AmountTotal, Euro and Barcode are stored as
                ' 9-character text like the columns around them, not as numeric types.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Weight TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Tare TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PriceOperations TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN AmountTotal TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Euro TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Barcode TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' PackagingDate, Expiry and BestBefore are also TEXT(9) columns rather than date
                ' columns.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PackagingDate TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN Expiry TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN BestBefore TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' TotalLabelDescription has no T-prefixed counterpart in the tare-label group
                ' below.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TotalLabelDescription TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                ' PrintText1 to PrintText5 are five columns with no counterparts in the tare-label
                ' group.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PrintText1 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PrintText2 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PrintText3 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PrintText4 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN PrintText5 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' BatchNumber comes after PrintText5 here, while TBatchNumber comes directly after
                ' TBestBefore in the tare-label group, so the two groups are not in the same
                ' column order.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN BatchNumber TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' FreeText1 to FreeText10 close the first group. The tare-label group ends with
                ' the matching TFreeText1 to TFreeText10.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN FreeText1 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN FreeText2 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN FreeText3 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN FreeText4 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN FreeText5 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN FreeText6 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN FreeText7 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN FreeText8 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN FreeText9 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN FreeText10 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' Tare Labels
            Try
                ' The tare-label settings are a T-prefixed copy of the label layout, stored in the
                ' same Labels row rather than in a separate table. This group has no counterparts
                ' for Text1 to Text10, TotalLabelDescription or PrintText1 to PrintText5.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TLabelType TEXT(1);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TLabelHeight TEXT(3);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' TLabelDescription allows only 7 characters, while LabelDescription in the first
                ' group allows 250.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TLabelDescription TEXT(7);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                ' TPluDescription1 to TPluDescription10 use the same TEXT(9) size as
                ' PluDescription1 to PluDescription10.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TPluDescription1 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TPluDescription2 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TPluDescription3 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TPluDescription4 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TPluDescription5 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TPluDescription6 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TPluDescription7 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TPluDescription8 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TPluDescription9 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TPluDescription10 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' TWeight through TBestBefore match the first group's columns one for one in name
                ' after the T and in size.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TWeight TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TTare TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TPriceOperations TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TAmountTotal TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TEuro TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TBarcode TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TPackagingDate TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TExpiry TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TBestBefore TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' TBatchNumber sits between TBestBefore and TFreeText1, a different position from
                ' BatchNumber in the first group.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TBatchNumber TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TFreeText1 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TFreeText2 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TFreeText3 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TFreeText4 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TFreeText5 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TFreeText6 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TFreeText7 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TFreeText8 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TFreeText9 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' This is the last schema change. Only the version stamp follows.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ADD COLUMN TFreeText10 TEXT(9);"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' TARE END

            Try
                ' The stamp runs even when every statement above failed, so DBVersion '2.0' does
                ' not prove the new columns exist. Only the row with the highest ID is changed;
                ' earlier rows keep their values. If Version has no rows, MAX returns null, the
                ' comparison matches nothing, and the statement changes no row without raising an
                ' error.
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '2.0' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

        Catch ex As Exception
            ' mOk is set to False only here. The method never sets it to True, so a value left by
            ' an earlier call stays after a run that completes.
            mOk = False
            ' Records the machine name, the current application user's name and the exception's
            ' source and message, so a setup failure stays traceable even though the caller only
            ' sees -1.
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion2", My.Computer.Name,
                                            PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ' In VB, Return -1 stores -1 in the function's return variable before the Finally
            ' block runs, which is why the check in Finally sees -1 on this path.
            Return -1
        Finally
            ' Finally runs on both normal completion and the Catch path. On normal completion the
            ' variable still holds its default 0, stays 0, and the method returns 0. After Return
            ' -1 the variable holds -1, is left alone, and -1 is returned. The early return for a
            ' missing connection happens before the Try, so this block never runs for it.
            If UpdateToVersion2 <> -1 Then UpdateToVersion2 = 0
        End Try

    End Function

End Class
