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

    Private Shared Function Child(ByVal Parent As TreeNode, ByVal Kind As String, ByVal Text As String) As TreeNode
        Return ShopSectionScaleTests.FindNode(Parent, Function(n) n.Name.StartsWith(Kind & "<") AndAlso n.Text.Trim().EndsWith(Text))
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

    <Fact>
    Public Sub APartialSetOfOptionsOffersItsTypesAndKeepsEachScalesOwn()
        Dim Saved() As Boolean = {EpCom.EoEuroscale, EpCom.EoPelravio, EpCom.EoDallazaArgeo}
        Try
            ShopSectionScaleTests.ShowNode(EpCom.Shops.Node)
            Using answers As New DialogAnswers(Sub(f As Form)
                                                   CType(f, frmShop).txtShopName.Text = "F1 types shop"
                                                   CType(f, frmShop).btnOk.PerformClick()
                                               End Sub)
                Main.tsBtnAddShop.PerformClick()
            End Using
            ShopSectionScaleTests.ShowNode(Child(EpCom.Shops.Node, "SHO", "F1 types shop"))
            Using answers As New DialogAnswers(Sub(f As Form)
                                                   Dim s As frmSection = CType(f, frmSection)
                                                   s.txtSectionName.Text = "F1 types"
                                                   s.txtSectionNumber.Text = "1"
                                                   s.txtSectionIpAdress.Text = "127.000.000.001"
                                                   s.txtSectionPort.Text = "6000"
                                                   s.btnOk.PerformClick()
                                               End Sub)
                Main.tsBtnAddSection.PerformClick()
            End Using
            Dim Section As TreeNode = Child(EpCom.Shops.Node, "SEC", "F1 types")
            Dim AtLoad As Integer

            ' EuroScale alone offers EuroScale and CT12 (which goes with it). A CT12 scale, whose
            ' port box is hidden, is stored, edited in its dialog and applied in its panel as CT12.
            EpCom.EoEuroscale = True : EpCom.EoPelravio = False : EpCom.EoDallazaArgeo = False
            Assert.Equal({1, 4}, AddScale(Section, ScaleTypes.CT12, "F1 ct12", AtLoad))
            Assert.Equal(4L, StoredType("F1 ct12"))
            ShopSectionScaleTests.ShowNode(Section)
            For Each Row As ListViewItem In Main.lvContent.Items
                Row.Selected = Row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text.Trim() = "F1 ct12")
            Next
            Using answers As New DialogAnswers(Sub(f As Form)
                                                   AtLoad = Shown(CType(f, frmScale).cboDeviceType)
                                                   CType(f, frmScale).btnOk.PerformClick()
                                               End Sub)
                Main.tsBtnEdit.PerformClick()
            End Using
            Assert.Equal(4, AtLoad)
            Assert.Equal(4L, StoredType("F1 ct12"))
            ShopSectionScaleTests.ShowNode(Child(Section, "SCA", "F1 ct12"))
            Assert.Equal({1, 4}, Offered(Main.cboDeviceType))
            Assert.Equal(4, Shown(Main.cboDeviceType))
            Main.btnOk.PerformClick()
            Assert.Equal(4L, StoredType("F1 ct12"))

            ' Pelravio and Dallaza Argeo offer just those two; a new scale starts as Pelravio, and
            ' its panel shows and applies Pelravio.
            EpCom.EoEuroscale = False : EpCom.EoPelravio = True : EpCom.EoDallazaArgeo = True
            Assert.Equal({2, 3}, AddScale(Section, 0, "F1 pelravio", AtLoad))
            Assert.Equal(2, AtLoad)
            Assert.Equal(2L, StoredType("F1 pelravio"))
            ShopSectionScaleTests.ShowNode(Child(Section, "SCA", "F1 pelravio"))
            Assert.Equal({2, 3}, Offered(Main.cboDeviceType))
            Assert.Equal(2, Shown(Main.cboDeviceType))
            Main.btnOk.PerformClick()
            Assert.Equal(2L, StoredType("F1 pelravio"))
        Finally
            EpCom.EoEuroscale = Saved(0) : EpCom.EoPelravio = Saved(1) : EpCom.EoDallazaArgeo = Saved(2)
        End Try
    End Sub

End Class
