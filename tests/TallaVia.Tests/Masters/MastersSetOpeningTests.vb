''' <summary>Set Opening Balance (commodities) and Set Opening Bag (bags).</summary>
Public Class MastersSetOpeningTests
    Public Sub New()
        FreshDatabase("MastersSetOpening")
    End Sub

    ''' <summary>
    ''' Enter only fills the fields; the caller chooses which button saves them. SetOpeningBag is
    ''' passed here too, which it can be because it derives from SetOpening.
    ''' </summary>
    Private Sub Enter(ByVal f As SetOpening, ByVal name As String, ByVal rate As String, ByVal qty As String, ByVal bags As String, ByVal d As Date)
        f.cnam.Text = name
        f.rat.Text = rate
        f.qty11.Text = qty
        f.bag.Text = bags
        f.sdat.Value = d
    End Sub

    <Fact>
    Public Sub NewCommodityGetsItsMasterRowAndTheOpeningRowOfItsRegister()
        Dim f As New SetOpening
        f.Show()
        Enter(f, "WHEAT", "25.5", "100", "4", New Date(2025, 4, 1))
        ' csave saves a new commodity. It writes a Commo row and creates the stock register named
        ' "stock" plus the commodity name, with the opening on its first row.
        f.csave.PerformClick()
        Enter(f, "ATTA", "30", "50", "2", New Date(2025, 4, 1))
        f.csave.PerformClick()
        ' A new opening on the same date replaces the register's opening row.
        Enter(f, "WHEAT", "26", "120", "5", New Date(2025, 4, 1))
        ' cset on an existing commodity with the same date replaces the register's opening row
        ' instead of adding one.
        f.cset.PerformClick()
        Dim rows = f.dg1.RowCount
        f.Close()
        Dim commo = Query("select * from Commo order by Commodity")
        Assert.Equal(2, commo.Rows.Count)
        ' The Commo columns are name, rate, quantity, date and bags, so WHEAT now reads 26, 120,
        ' 01-04-2025, 5. Numbers are turned into Double so stored integers and reals compare
        ' alike.
        Assert.Equal(New Object() {"WHEAT", 26.0, 120.0, "01-04-2025", 5.0}, commo.Rows(1).ItemArray.Select(Function(x) If(TypeOf x Is String, x, CObj(CDbl(x)))).ToArray())
        Dim stock = Query("select * from stockWHEAT")
        Assert.Equal(1, stock.Rows.Count)
        Assert.Equal("01-04-2025", stock.Rows(0)(0))
        Assert.Equal(120.0, CDbl(stock.Rows(0)(1)))
        ' Saving ATTA also leaves a stockATTATemp table, which is empty.
        Assert.Equal(0, Query("select * from stockATTATemp").Rows.Count)
        Assert.Equal(50.0, CDbl(Query("select Opening from stockATTA").Rows(0)(0)))
        ' The grid lists at least both commodities.
        Assert.True(rows >= 2)
    End Sub

    <Fact>
    Public Sub EmptyNameOrUnknownCommodityIsRefused()
        Dim f As New SetOpening
        f.Show()
        Enter(f, "", "10", "5", "0", New Date(2025, 4, 1))
        ' csave with an empty name is refused with "Empty Data."
        f.csave.PerformClick()
        Enter(f, "RICE_X", "10", "5", "0", New Date(2025, 4, 1))
        f.cset.PerformClick()
        f.Close()
        Assert.Equal("Empty Data.", Messages(0))
        Assert.Equal("Invalid Commodity. Save New Commodity first.", Messages(1))
        Assert.Equal(0, Query("select * from Commo").Rows.Count)
        Assert.Equal(0, Query("select * from sqlite_master where name like 'stockRICE%'").Rows.Count)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheCommodityAndItsRegister()
        Dim f As New SetOpening
        f.Show()
        Enter(f, "MAIDA", "20", "10", "1", New Date(2025, 4, 1))
        f.csave.PerformClick()
        f.cnam.SelectedItem = "MAIDA"
        ' Messages is cleared so only the delete's own messages are counted: the question first,
        ' then the result.
        Messages.Clear()
        f.cdele.PerformClick()
        f.Close()
        ' Only the question and the delete's own message.
        Assert.Equal(2, Messages.Count)
        Assert.Equal(" Successfully Commodity Deleted.", Messages(1))
        Assert.Equal(0, Query("select * from Commo").Rows.Count)
        ' Every table whose name starts with stockMAIDA is gone, not just the register.
        Assert.Equal(0, Query("select * from sqlite_master where name like 'stockMAIDA%'").Rows.Count)
    End Sub

    <Fact>
    Public Sub BagOpeningGoesToCommoBagAndTheBagRegister()
        Dim f As New SetOpeningBag
        f.Show()
        Enter(f, "BAG_50KG", "12", "300", "0", New Date(2025, 4, 1))
        f.csave.PerformClick()
        f.Close()
        ' The bag form writes to CommoBag and leaves Commo untouched. Its register still follows
        ' the "stock" plus name pattern.
        Assert.Equal(0, Query("select * from Commo").Rows.Count)
        Assert.Equal("BAG_50KG", Query("select Commodity from CommoBag").Rows(0)(0))
        Assert.Equal(300.0, CDbl(Query("select Opening from stockBAG_50KG where SDate='01-04-2025'").Rows(0)(0)))
    End Sub
End Class
