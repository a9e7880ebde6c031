' Drives frmMain by raising its toolbar clicks directly and checks Customer's GetData and SaveData
' against the seeded database. The save test changes the stored rows, so later tests see the
' database as it leaves it.
Imports WinAppPassingADataSet

''' <summary>
''' Runs the form's toolbar jobs and the customer data against the database that src/Customer.sql
''' seeds; one class, so the tests run one after another.
''' </summary>
Public Class frmMainTests

    ''' <summary>
    ''' Raises the toolbar's ButtonClick for oBtn, as a click on that button does.
    ''' </summary>
    Private Shared Sub Click(ByVal oForm As frmMain, ByVal oBtn As ToolBarButton)
        ' OnButtonClick is not public, so reflection calls it on the form's toolbar; this raises
        ' ButtonClick without showing the form.
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(oForm.tlb, New Object() {New ToolBarButtonClickEventArgs(oBtn)})

    End Sub

    <Fact()> _
    Public Sub Exit_DisposesTheForm()
        Dim oForm As frmMain = New frmMain

        Click(oForm, oForm.btnExit)

        Assert.True(oForm.IsDisposed)

    End Sub

    <Fact()> _
    Public Sub Resize_FitsTheGridBelowTheToolbar()
        Dim oForm As frmMain = New frmMain

        ' The toolbar height is set before the size so the resize places the grid under it: top 54
        ' is the 39-pixel toolbar plus a 15-pixel margin, and width 770 is 800 less 15 on each
        ' side.
        oForm.tlb.Height = 39
        oForm.Size = New Size(800, 500)

        Assert.Equal(New Rectangle(15, 54, 770, 401), oForm.grdData.Bounds)

    End Sub

    <Fact()> _
    Public Sub Focus_LeavingTheEmptyGridForTheToolbar()
        Dim oForm As frmMain = New frmMain

        ' Focus only moves between controls of a visible form, hence Show.
        oForm.Show()
        oForm.grdData.Focus()
        oForm.tlb.Select()

        Assert.Same(oForm.tlb, oForm.ActiveControl)
        ' A shown form is not closed by the test otherwise.
        oForm.Dispose()

    End Sub

    <Fact()> _
    Public Sub Load_BindsTheSeededCustomers()
        Dim oForm As frmMain = New frmMain
        Dim oTable As DataTable

        Click(oForm, oForm.btnLoad)
        oTable = oForm.grdData.DataSource

        Assert.Equal("Customer", oTable.TableName)
        Assert.Equal(3, oTable.Rows.Count)
        Assert.Equal("Ann Archer", oTable.Rows(0)("name"))
        Assert.True(oForm.grdData.Enabled)

    End Sub

    <Fact()> _
    Public Sub Save_WritesTheChangedAddedAndDeletedRows()
        Dim oBO As BusinessServices.Customer = New BusinessServices.Customer
        Dim oDS As DataSet = oBO.GetData()
        Dim oTable As DataTable = oDS.Tables("Customer")

        oTable.Rows(1)("city") = "Whitby"
        oTable.Rows.Add(Nothing, "Eve Elm", "Ripon", Nothing)
        oTable.Rows(2).Delete()

        ' GetChanges passes only the updated, added and deleted rows, and Update counts each one,
        ' giving 3.
        Assert.Equal("3 rows saved to the database.", oBO.SaveData(oDS.GetChanges))

        oTable = oBO.GetData().Tables("Customer")
        Assert.Equal(New Object() {"Ann Archer", "Ben Brook", "Eve Elm"}, oTable.Select().Select(Function(oRow) oRow("name")))
        Assert.Equal("Whitby", oTable.Rows(1)("city"))

    End Sub

    <Fact()> _
    Public Sub Save_RowWithoutName_ThrowsTheDatabaseMessage()
        Dim oBO As BusinessServices.Customer = New BusinessServices.Customer
        Dim oDS As DataSet = oBO.GetData()

        oDS.Tables("Customer").Rows.Add(Nothing, Nothing, "Nowhere", Nothing)

        ' SaveData does not catch, so the not-null error from the database reaches the caller
        ' unchanged.
        Assert.Contains("null value in column ""name""", Assert.ThrowsAny(Of Exception)(Sub() oBO.SaveData(oDS.GetChanges)).Message)

    End Sub

End Class
