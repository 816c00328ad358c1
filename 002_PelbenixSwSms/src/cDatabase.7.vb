Imports System.Data.OleDb

Partial Public Class cDatabase

#Region " UpdateToVersion_23130"

    ''' <summary>
    ''' Returns 0 when the steps have run and also when not connected, because Exit Function leaves
    ''' the Int64 at its default. It returns -1 only from the outer Catch. Failures inside the step
    ''' blocks never reach the caller or the error log.
    ''' </summary>
    Public Function UpdateToVersion_23130() As Int64
        ' The app log entry is written whenever AppLogEnabled is true and before the connection
        ' test, so a call that then exits early still appears in the app log. The three middle
        ' arguments are passed as empty strings and the last as Nothing.
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion_23130", "", "", "", Nothing)
        ' When not connected, the method leaves the schema untouched and writes no error log
        ' entry.
        If IsConnected = False Then Exit Function
        ' The Finally clause is empty, so the command object created below stays in the
        ' EpCom_OleDBCommand field after the method returns. It is still bound to the shared
        ' connection and holds the last CommandText that ran.
        Try
            ' One command object, bound to the shared connection, serves every step. Only
            ' CommandText changes between statements.
            EpCom_OleDBCommand = New OleDbCommand()
            ' CommandType.Text makes the OLE DB provider run CommandText as a literal SQL
            ' statement. Every statement below is complete DDL or DML text with no placeholders,
            ' so the Parameters collection is never filled.
            EpCom_OleDBCommand.CommandType = CommandType.Text
            ' ExecuteNonQuery needs this connection to be open. If it is closed despite the
            ' IsConnected test, each step throws and its Catch swallows the exception, so the
            ' method still reaches Return 0 with no schema change. No Transaction is set on the
            ' command, so each statement that succeeds stays applied even when a later one fails.
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' For example, if Description05 is missing from Articles, Description01 to 04 are
            ' widened and control jumps to the empty Catch. Description05 to 40 keep their old
            ' size, but the steps after this block still run.
            Try
                ' Widens Description01 to 40 to 250 characters. A column missing from Articles
                ' makes its ALTER fail, and the remaining columns in this block are then not
                ' widened.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description01 TEXT(250) "
                ' The row count that ExecuteNonQuery returns is discarded throughout the method.
                ' For ALTER and CREATE it carries no useful number, and for the UPDATEs nothing
                ' checks how many rows changed.
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description02 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description03 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description04 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description05 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description06 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description07 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description08 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description09 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description10 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description11 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description12 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description13 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description14 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description15 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description16 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description17 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description18 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description19 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description20 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description21 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description22 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description23 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description24 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description25 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description26 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description27 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description28 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description29 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description30 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description31 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description32 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description33 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description34 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description35 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description36 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description37 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description38 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description39 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Description40 TEXT(250) "
                ' On success, Articles Description01 to 40 match the 250-character size of
                ' Description41 to 50, which are added next, and of the Ingredients Description
                ' columns created further down. 250 stays below the 255-character upper limit of a
                ' Jet text column.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            ' Each ALTER has its own Try, so a column that already exists, such as Description41
            ' on a rerun, does not stop the later columns from being added.
            Try
                ' The added text column has no DEFAULT, so rows already in Articles hold NULL in
                ' it. The UPDATE further down that clears Description41 to 50 turns those NULLs
                ' into empty strings.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description41 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description42 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description43 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description44 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description45 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description46 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description47 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description48 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description49 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Description50 closes the run of ten adds. The clearing UPDATE lists exactly
                ' these ten names, so adding or renaming a column here also means changing that
                ' statement, or it fails as a whole.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description50 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' ProductDesc02 to 05 follow the same pattern of one Try per column. Their names
                ' must stay in step with the UPDATE just below, which sets all four in a single
                ' statement and fails entirely if one of them is absent.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN ProductDesc02 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN ProductDesc03 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN ProductDesc04 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN ProductDesc05 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' This UPDATE has no WHERE clause, so every row becomes an empty string, including
                ' values saved since the columns were added. It must run only as part of the first
                ' upgrade. Newly added text columns hold NULL in existing rows, and this replaces
                ' those NULLs.
                EpCom_OleDBCommand.CommandText = "UPDATE Articles SET ProductDesc02 = '',  ProductDesc03 = '',  ProductDesc04 = '',  ProductDesc05 = '' "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Unlike the text columns, the three label columns are Long NOT NULL with DEFAULT
                ' 0, and no clearing UPDATE follows them. On a rerun the add fails only because
                ' the column already exists, and the empty Catch moves on.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN LabelTPartial Long NOT NULL DEFAULT 0"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' LabelTGeneral and LabelTGrand each sit in their own Try, so a failure while
                ' adding one of the three label columns does not prevent the other two.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN LabelTGeneral Long NOT NULL DEFAULT 0"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' LabelTotalizing, which is added near the end of the method, uses the same Long
                ' NOT NULL DEFAULT 0 form as this group.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN LabelTGrand Long NOT NULL DEFAULT 0"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Needs a Customers table whose ID is a primary key or unique index, or the column
                ' is not added at all. It sits in its own block so a failure here does not skip
                ' other steps.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN LinkedCustomerID Long REFERENCES Customers(ID)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                ' Customers Name and Data01 to 04 are widened in one chain. If the Name column is
                ' missing, all five keep their old size, while the FreeTexts steps and everything
                ' after them still run.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Customers ALTER COLUMN Name TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Customers ALTER COLUMN Data01 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Customers ALTER COLUMN Data02 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Customers ALTER COLUMN Data03 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Customers ALTER COLUMN Data04 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' FreeTexts Freetext01 to 10 are widened here, and Freetext11 to 15 are added just
                ' below at the same size. On full success the table holds fifteen 250-character
                ' free-text columns.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ALTER COLUMN Freetext01 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ALTER COLUMN Freetext02 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ALTER COLUMN Freetext03 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ALTER COLUMN Freetext04 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ALTER COLUMN Freetext05 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ALTER COLUMN Freetext06 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ALTER COLUMN Freetext07 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ALTER COLUMN Freetext08 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ALTER COLUMN Freetext09 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ALTER COLUMN Freetext10 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Freetext11 to 15 are added without DEFAULT, so existing rows hold NULL in them
                ' until the UPDATE after Freetext15 sets them to empty strings.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ADD COLUMN Freetext11 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ADD COLUMN Freetext12 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ADD COLUMN Freetext13 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ADD COLUMN Freetext14 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Freetext15 is the last add before the clearing UPDATE. That UPDATE names all
                ' five new columns, so it needs every one of them to exist.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE FreeTexts ADD COLUMN Freetext15 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Like the ProductDesc clearing, this empties Freetext11 to 15 in every row with
                ' no condition.
                EpCom_OleDBCommand.CommandText = "UPDATE FreeTexts SET Freetext11 = '',  Freetext12 = '',  Freetext13 = '',  Freetext14 = '',  Freetext15 = '' "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Scales TEXT01 to 10 use the same widen-then-add layout as FreeTexts. TEXT11 to
                ' 15 are added in separate blocks below and then cleared.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ALTER COLUMN TEXT01 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ALTER COLUMN TEXT02 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ALTER COLUMN TEXT03 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ALTER COLUMN TEXT04 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ALTER COLUMN TEXT05 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ALTER COLUMN TEXT06 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ALTER COLUMN TEXT07 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ALTER COLUMN TEXT08 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ALTER COLUMN TEXT09 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ALTER COLUMN TEXT10 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' TEXT11 is the first of five added Scales text columns. As with the other adds, a
                ' column that already exists makes only its own block fail.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN TEXT11 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN TEXT12 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN TEXT13 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN TEXT14 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN TEXT15 Text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Empties TEXT11 to 15 in every Scales row, and fails as a whole if any of the
                ' five is missing.
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET TEXT11 = '',  TEXT12 = '',  TEXT13 = '',  TEXT14 = '',  TEXT15 = '' "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Headings and legends share one chain. A missing Heading column therefore also
                ' stops all five Legend columns from being widened, because they come later in the
                ' same Try.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE HeadingsLegends ALTER COLUMN Heading01 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE HeadingsLegends ALTER COLUMN Heading02 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE HeadingsLegends ALTER COLUMN Heading03 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE HeadingsLegends ALTER COLUMN Heading04 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE HeadingsLegends ALTER COLUMN Heading05 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE HeadingsLegends ALTER COLUMN Legend01 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE HeadingsLegends ALTER COLUMN Legend02 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE HeadingsLegends ALTER COLUMN Legend03 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE HeadingsLegends ALTER COLUMN Legend04 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "ALTER TABLE HeadingsLegends ALTER COLUMN Legend05 TEXT(250) "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Clears Description41 to 50, which are added near the top. If any of these ten
                ' columns is missing, the whole statement fails and none of them is cleared.
                EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description41 = '',  Description42 = '',  Description43 = '',  Description44 = '',  Description45 = '',  Description46 = '',  Description47 = '',  Description48 = '',  Description49 = '',  Description50 = '' "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' CREATE TABLE fails when Tares2 already exists, so a rerun leaves the table
                ' unchanged. Shops, Sections and Scales must already exist for the REFERENCES
                ' clauses. Currency stores fixed-point values with four decimals.
                EpCom_OleDBCommand.CommandText = "CREATE TABLE Tares2(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),SectionID Long  REFERENCES Sections(ID),ScaleID Long  REFERENCES Scales(ID),TareValue Currency,TareIndex Long,Selected BIT,Deleted BIT,Modified BIT)"
                ' ID COUNTER is Jet's auto-incrementing number, so inserts into Tares2 should
                ' leave ID out. Selected, Deleted and Modified are BIT Yes/No flags, the same
                ' three that end the Ingredients table below.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                ' Must run before the UPDATEs below, which name these columns.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN MemAllocMode BYTE DEFAULT 1"
                ' BYTE holds 0 to 255, so any MemAllocMode value stored here must stay in that
                ' range. The defaults 1, 1000 and 0 of these three columns are repeated in the
                ' NULL-filling UPDATEs below, so changing a default means changing both places.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN ProdCount LONG DEFAULT 1000"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN IngrCount LONG DEFAULT 0"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try


            Try
                ' Rows that existed before the columns were added can hold NULL instead of the
                ' DEFAULT. These updates fill only those NULLs, so values already set stay. ISNULL
                ' with one argument is the Jet form that is true for NULL.
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET MemAllocMode = 1 WHERE ISNULL(MemAllocMode)"
                ' The three fill-ins share one Try. If MemAllocMode is missing because its add
                ' failed, this first UPDATE throws, and ProdCount and IngrCount are not filled
                ' either.
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET ProdCount = 1000 WHERE ISNULL(ProdCount)"
                ' For example, a Scales row that existed before the upgrade with NULL ProdCount
                ' gets 1000, while a row already holding 500 keeps 500. ISNULL(ProdCount) is false
                ' for 0, so a stored 0 also stays 0.
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET IngrCount = 0 WHERE ISNULL(IngrCount)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                ' Needs Scales and Articles to exist. The forty Description columns match Articles
                ' Description01 to 40 at 250 characters, and 41 to 50 have no counterpart here.
                ' The statement fails as a whole if Ingredients already exists.
                EpCom_OleDBCommand.CommandText = "CREATE TABLE Ingredients(ID COUNTER NOT NULL PRIMARY KEY,ScaleID Long  REFERENCES Scales(ID),ArticleID Long REFERENCES Articles(ID),IngredientNo Long,ArticleTextNo Long,ArticlePLUNo Long,IngredientName Text(50),Description01 Text(250),Description02 Text(250),Description03 Text(250),Description04 Text(250),Description05 Text(250),Description06 Text(250),Description07 Text(250),Description08 Text(250),Description09 Text(250),Description10 Text(250),Description11 Text(250),Description12 Text(250),Description13 Text(250),Description14 Text(250),Description15 Text(250),Description16 Text(250),Description17 Text(250),Description18 Text(250),Description19 Text(250),Description20 Text(250), Description21 Text(250),Description22 Text(250),Description23 Text(250),Description24 Text(250),Description25 Text(250),Description26 Text(250),Description27 Text(250),Description28 Text(250),Description29 Text(250),Description30 Text(250), Description31 Text(250),Description32 Text(250),Description33 Text(250),Description34 Text(250),Description35 Text(250),Description36 Text(250),Description37 Text(250),Description38 Text(250),Description39 Text(250),Description40 Text(250), Selected Bit,Deleted Bit,Modified Bit)"
                ' ScaleID and ArticleID reference Scales and Articles, so an Ingredients row can
                ' point only at an existing row of those tables or leave the link NULL.
                ' IngredientName is limited to 50 characters, far below the 250 of each
                ' description.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
            Catch ex As Exception
            End Try
            Try
                ' The UPDATE shares a block with ADD COLUMN. If the column already exists, the add
                ' fails and the existing CodePage values are kept. Only a freshly added column
                ' gets 1250 in every row.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN CodePage LONG DEFAULT 1250"
                EpCom_OleDBCommand.ExecuteNonQuery()
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET CodePage = 1250"
                ' After a fresh add, this writes 1250 into every Scales row, including rows the
                ' DEFAULT did not fill. For example, three scales that existed before the upgrade
                ' all end with CodePage 1250.
                EpCom_OleDBCommand.ExecuteNonQuery()

            Catch ex As Exception
            End Try
            Try
                ' AutoPrint has DEFAULT 0, but no UPDATE follows it. Rows already in Articles are
                ' left as the add created them.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN AutoPrint BIT DEFAULT 0"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Kept apart from the other label columns so it is added even when LabelTPartial
                ' already exists.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN LabelTotalizing Long NOT NULL DEFAULT 0"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Runs whatever the earlier steps did, so the row with the highest ID is marked
                ' 23.130 even when some changes were skipped. Debug.Print writes only in debug
                ' builds, so a failure here leaves no trace in a release build.
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '23.130' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                ' Jet compares table names without regard to case, so VERSION in the subquery is
                ' the same Version table. If Version has no rows, MAX(ID) is NULL, the WHERE
                ' matches nothing and no row is changed, with no exception raised. DBVersion is
                ' written as the string '23.130'.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try
            ' This line is reached after every step block, whatever failed inside them, so a 0
            ' does not tell the caller whether all the changes were applied.
            Return 0
        Catch exp As Exception
            ' Reached only by failures outside the step blocks, such as setting up the command,
            ' because every step catches its own exception.
            mOk = False
            ' mOk is set to False first. The failure is then logged with the machine name, the
            ' application user's name, and the exception's Source and Message.
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion_23130", My.Computer.Name, PublicVariables.AppUser.Name, "0",
                                                                                   "0", exp.Source, exp.Message, Nothing)
            ' -1 marks only this outer failure. mOk stays False after the return for any code that
            ' reads it.
            Return -1
        Finally
        End Try
    End Function


#End Region


End Class
