Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' The scale types frmScale and the scale panel offer follow the licence options, and a scale's
''' type is shown and stored as the one chosen whichever types are left in the list. The options
''' are set here behind the licence check and put back afterwards.
''' </summary>
<Collection("Program")>
Public Class ScaleTypeOptionsTests

    Private Shared ReadOnly Property Main As frmMain
        Get
            Return ShopSectionScaleTests.Main
        End Get
    End Property

    Private Shared Function StoredType(ByVal Name As String) As Long
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(ProgramFixture.Folder, "Data", "EpCom.mdb"))
            connection.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand("SELECT ScaleType FROM Scales WHERE Name = @Name", connection)
                command.Parameters.AddWithValue("@Name", Name)
                Return CLng(command.ExecuteScalar())
            End Using
        End Using
    End Function

    Private Shared Function Offered(ByVal Types As ComboBox) As Integer()
        Return Types.Items.Cast(Of ScaleType).Select(Function(t) t.Value).ToArray()
    End Function

    Private Shared Function Shown(ByVal Types As ComboBox) As Integer
        Return CType(Types.SelectedItem, ScaleType).Value
    End Function

    ''' <summary>
    ''' Adds a scale through the toolbar and frmScale; Type picks the list item of that Value, or,
    ''' when 0, the dialog's own choice is kept. A refusal's message is closed, and so is the dialog.
    ''' Returns the types offered and the one shown at load.
    ''' </summary>
    Private Shared Function AddScale(ByVal Section As TreeNode, ByVal Type As Integer, ByVal Name As String, ByRef AtLoad As Integer) As Integer()
        Dim Types() As Integer = Nothing
        Dim Loaded As Integer = 0
        ShopSectionScaleTests.ShowNode(Section)
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Dim s As frmScale = CType(f, frmScale)
                                               Types = Offered(s.cboDeviceType)
                                               Loaded = Shown(s.cboDeviceType)
                                               For i As Integer = 0 To s.cboDeviceType.Items.Count - 1
                                                   If CType(s.cboDeviceType.Items(i), ScaleType).Value = Type Then s.cboDeviceType.SelectedIndex = i
                                               Next
                                               s.txtScaleName.Text = Name
                                               s.txtScaleNumber.Text = "5"
                                               s.txtScaleIpAdress.Text = "127.000.000.001"
                                               s.btnOk.PerformClick()
                                               If s.Visible Then s.Close()
                                           End Sub, DialogResult.OK)
            Main.tsBtnAddScale.PerformClick()
        End Using
        AtLoad = Loaded
        Return Types
    End Function

    ''' <summary>
    ''' The scale's settings panel offers Types, shows the scale as Type, and its OK stores Type.
    ''' </summary>
    Private Shared Sub AppliedInPanel(ByVal Section As TreeNode, ByVal Name As String, ByVal Types() As Integer, ByVal Type As Integer)
        ShopSectionScaleTests.ShowNode(ShopSectionScaleTests.Node(Section, "SCA", Name))
        Assert.Equal(Types, Offered(Main.cboDeviceType))
        Assert.Equal(Type, Shown(Main.cboDeviceType))
        Main.btnOk.PerformClick()
        Assert.Equal(CLng(Type), StoredType(Name))
    End Sub

    <Fact>
    Public Sub APartialSetOfOptionsOffersItsTypesAndKeepsEachScalesOwn()
        Dim Saved() As Boolean = {EpCom.EoEuroscale, EpCom.EoPelravio, EpCom.EoDallazaArgeo}
        Try
            Dim Section As TreeNode = ShopSectionScaleTests.AddSection(ShopSectionScaleTests.AddShop("F1 types shop"), "F1 types", "1")
            Dim AtLoad As Integer

            ' EuroScale alone offers EuroScale and CT12 (which goes with it). A CT12 scale, whose
            ' port box is hidden, is stored, edited in its dialog and applied in its panel as CT12.
            EpCom.EoEuroscale = True : EpCom.EoPelravio = False : EpCom.EoDallazaArgeo = False
            Assert.Equal({1, 4}, AddScale(Section, ScaleTypes.CT12, "F1 ct12", AtLoad))
            Assert.Equal(4L, StoredType("F1 ct12"))
            ShopSectionScaleTests.ShowNode(Section)
            ShopSectionScaleTests.SelectRow("F1 ct12")
            Using answers As New DialogAnswers(Sub(f As Form)
                                                   AtLoad = Shown(CType(f, frmScale).cboDeviceType)
                                                   CType(f, frmScale).btnOk.PerformClick()
                                               End Sub)
                Main.tsBtnEdit.PerformClick()
            End Using
            Assert.Equal(4, AtLoad)
            Assert.Equal(4L, StoredType("F1 ct12"))
            AppliedInPanel(Section, "F1 ct12", {1, 4}, 4)

            ' Pelravio and Dallaza Argeo offer just those two; a new scale starts as Pelravio, and
            ' its panel shows and applies Pelravio.
            EpCom.EoEuroscale = False : EpCom.EoPelravio = True : EpCom.EoDallazaArgeo = True
            Assert.Equal({2, 3}, AddScale(Section, 0, "F1 pelravio", AtLoad))
            Assert.Equal(2, AtLoad)
            Assert.Equal(2L, StoredType("F1 pelravio"))
            AppliedInPanel(Section, "F1 pelravio", {2, 3}, 2)
        Finally
            EpCom.EoEuroscale = Saved(0) : EpCom.EoPelravio = Saved(1) : EpCom.EoDallazaArgeo = Saved(2)
        End Try
    End Sub

End Class
