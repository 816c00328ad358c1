Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' What the PLU tests share: records of their own, the navigator selection, and answers for
''' frmPlu and the file dialogs.
''' </summary>
Friend Module PluTestTools

    ''' <summary>
    ''' The program's main window: the default instance that its code reaches as frmMain.
    ''' </summary>
    Friend ReadOnly Property Main As frmMain
        Get
            Return Pelbenix.Sw.Sms.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>
    ''' A shop with a section and a scale of the test's own (127.0.0.1), with the scale's family 0,
    ''' stored as AddSection and AddScale store them. A common scale is the section's own.
    ''' </summary>
    Friend Function NewScale(ByVal ScaleType As cScale.ScaleType, Optional ByVal Common As Boolean = False) As cScale
        Dim Shop As New cShop With {.Name = "PLU " & Guid.NewGuid.ToString("N").Substring(0, 8)}
        DataStore.AddShop(Shop)
        Dim Section As New cSection With {.Name = "Oddelenie", .ShopId = Shop.Id, .Number = 1, .IP = "127.000.000.001", .Port = "6000"}
        DataStore.AddSection(Section)
        Dim Scale As New cScale With {.Name = "Vaha", .Type = ScaleType, .ShopID = Shop.Id, .Number = 1, .IpAdress = "127.000.000.001", .Port = "6000", .IsCommonScale = Common}
        Scale.Section = Section
        DataStore.AddScale(Scale)
        Dim Family As New cFamily With {.Number = "0", .Name = "NONE", .ShopID = Shop.Id, .Scale = Scale}
        DataStore.AddFamily(Family)
        Return Scale
    End Function

    ''' <summary>
    ''' A family of the scale, as AddFamily stores it.
    ''' </summary>
    Friend Function NewFamily(ByVal Scale As cScale, ByVal Number As String) As cFamily
        Dim Family As New cFamily With {.Number = Number, .Name = "FAM " & Number, .ShopID = Scale.ShopID, .Scale = Scale}
        DataStore.AddFamily(Family)
        Return Family
    End Function

    ''' <summary>
    ''' A click on a scale's navigator node: its data node (Type "PLU", "PLUC" on a common scale,
    ''' "KEY") or, with FamilyId, the family node, handed to frmMain.HandleNavigatorSelection.
    ''' </summary>
    Friend Sub SelectNode(ByVal Scale As cScale, ByVal Type As String, Optional ByVal FamilyId As Long = 0)
        Dim Key As String = "SCA<" & Scale.Id & ">SEC<" & Scale.Section.Id & ">SHO<" & Scale.ShopID & ">"
        Dim Node As New TreeNode With {.Name = If(FamilyId <> 0, "FAM<" & FamilyId & ">" & Key, Key & "DTA<" & If(Type = "PLUC", "PLU", Type) & ">")}
        ' Mono's ListView keeps a selection only once it has its window, as it has on screen.
        Main.lvContent.Handle.ToString()
        GetType(frmMain).GetMethod("HandleNavigatorSelection", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, {Node})
        Assert.Equal(Type, EpCom.SelectedType)
    End Sub

    ''' <summary>
    ''' The frmPlu that FillPlu answered last, to read what it marked.
    ''' </summary>
    Friend LastPlu As frmPlu

    ''' <summary>
    ''' Fills frmPlu and presses Save; a form still open after that (refused) is cancelled.
    ''' </summary>
    Friend Function FillPlu(ByVal Name As String, ByVal PluNumber As String, ByVal Code As String, ByVal Price As String) As Action(Of Form)
        Return Sub(f As Form)
                   Dim Plu As frmPlu = CType(f, frmPlu)
                   LastPlu = Plu
                   Plu.txtName.Text = Name
                   If PluNumber.Length > 0 Then Plu.txtPluNumber.Text = PluNumber
                   Plu.txtCode.Text = Code
                   Plu.txtPrice.Text = Price
                   Press(Plu, AddressOf Plu.btnOk.PerformClick, AddressOf Plu.btnCancel.PerformClick)
               End Sub
    End Function

    ''' <summary>
    ''' Presses a dialog's button after its answer has returned, so that a message box or dialog
    ''' the button opens is answered too (the answers' timer does not tick inside its own tick).
    ''' The steps (button clicks) run in turn while the dialog is open.
    ''' </summary>
    Friend Sub Press(ByVal f As Form, ByVal ParamArray Steps() As Action)
        f.BeginInvoke(New MethodInvoker(Sub()
                                            For Each [Step] As Action In Steps
                                                If f.Visible Then [Step]()
                                            Next
                                        End Sub))
    End Sub

    ''' <summary>
    ''' A PLU of the scale, stored as DataStore.AddArticle stores an imported one.
    ''' </summary>
    Friend Function NewPlu(ByVal Scale As cScale, ByVal Name As String, ByVal PluNumber As Long, ByVal Code As Long, ByVal Price As Decimal, Optional ByVal Family As cFamily = Nothing) As cArticle
        Dim Article As New cArticle With {.Name = Name, .PluNumber = PluNumber, .Code = Code, .Price = Price, .ShopID = Scale.ShopID, .Scale = Scale, .Section = Scale.Section}
        If Family IsNot Nothing Then Article.Family = Family
        DataStore.AddArticle(Article, False)
        Return Article
    End Function

    ''' <summary>
    ''' Answers an open or save file dialog with FilePath.
    ''' </summary>
    Friend Function FileNamed(ByVal FilePath As String) As Action(Of Form)
        Return Sub(f As Form)
                   AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FilePath
                   CType(f.AcceptButton, IButtonControl).PerformClick()
               End Sub
    End Function

    Friend Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' The rows of a query on the program's database.
    ''' </summary>
    Friend Function Rows(ByVal Sql As String) As DataRowCollection
        Return DataStore.GetQueryDataset(Sql, "Rows").Tables(0).Rows
    End Function

    Friend Function ScaleArticles(ByVal Scale As cScale) As DataRowCollection
        Return Rows("SELECT * FROM Articles WHERE ID IN (SELECT ArticleID FROM ScalesPLU WHERE ScaleID = " & Scale.Id & ") ORDER BY PLU")
    End Function

    Friend Function ListedNames() As List(Of String)
        Return Main.lvContent.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text).ToList()
    End Function


End Module
