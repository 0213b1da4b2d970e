Public Class DboConvertTests
    <Fact>
    Public Sub CvtDecReturnsDefaultOnlyForDbNull()
        Assert.Equal(7D, DBobj.CvtDec(DBNull.Value, 7D))
        Assert.Equal(12.5D, DBobj.CvtDec("12.5", 0D))
    End Sub
End Class
