Imports Teldato.Utils

Public Class MiscTests

#Disable Warning BC40000, BC40008
    <Fact>
    Public Sub SqlHelpersConvertDatesAndDbNull()
        ' Each #...# pair becomes a CONVERT with style 102, and a space comes before it, so "x #d#
        ' y" has two spaces before CONVERT.
        Assert.Equal("x  CONVERT(DATETIME, 'd', 102) y", SQL.SqlStringConverter1("x #d# y"))
        ' An unclosed # still converts everything after it to the end of the string.
        Assert.Equal("a  CONVERT(DATETIME, 'b', 102)", SQL.SqlStringConverter1("a #b"))
        Assert.Equal("plain", SQL.SqlStringConverter1("plain"))
        Assert.Null(SQL.DBNullToNothing(DBNull.Value))
        Assert.Equal(3, SQL.DBNullToNothing(3))
    End Sub
#Enable Warning BC40000, BC40008

    <Fact>
    Public Sub HighQualityResizerShrinksKeepingTheAspect()
        Using picture As New Bitmap(1000, 2000)
            ' The result fits inside 500x500 and keeps the 1:2 shape: 1000x2000 scaled by 0.25
            ' gives 250x500.
            Using resized = Imageing.HighQualityResizer(picture, 500, 500)
                Assert.Equal(New Size(250, 500), resized.Size)
            End Using
            ' At the source's own size the same Bitmap object comes back, so this result is not
            ' put in a Using, which would dispose picture as well.
            Assert.Same(picture, Imageing.HighQualityResizer(picture, 1000, 2000))
        End Using
    End Sub

    <Fact>
    Public Sub IsUserAdminIsTrueForRoot()
        ' The expected value follows the user running the test, so it passes whether or not that
        ' user is root.
        Assert.Equal(Environment.UserName = "root", Security.UAC.IsUserAdmin())
    End Sub

End Class
