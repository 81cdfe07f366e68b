''' <summary>The report window: it runs the report's query and shows what the report receives.</summary>
Public Class ReportViewerTests
    Public Sub New()
        FreshDatabase("ReportViewer")
    End Sub

    <Fact>
    Public Sub LedgerReportShowsTheRowsOfItsQueryInDateOrder()
        ' The second insert carries the earlier date, so Shyam coming first proves the query's
        ' order by cdate(vDate) sorts the rows, not the order they were inserted.
        Execute("insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit) values(2,'05-01-2026','Dr','Ram','Sale',0,300)")
        Execute("insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit) values(1,'20-12-2025','Cr','Shyam','Receipt',120.5,0)")
        Module1.Type = "Ledger"
        ' stPrint holds the query the report window runs, and Party is built inside it, so "Shyam
        ' / Receipt" reaches the viewer already joined.
        stPrint = "select vNo,vDate,Lname & ' / ' & vType as Party,Debit,Credit from LedgerPrint order by cdate(vDate)"
        Dim f As New RepotPRINT
        f.Show()
        Dim rows = ViewerRows(f.CRV1)
        f.Close()
        Assert.Empty(Messages)
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal("Shyam / Receipt", rows.Rows(0)("Party"))
        Assert.Equal(120.5, CDbl(rows.Rows(0)("Debit")))
        Assert.Equal("Ram / Sale", rows.Rows(1)("Party"))
    End Sub
End Class
