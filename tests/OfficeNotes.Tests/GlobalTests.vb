''' <summary>
''' Checks that Get_DirectoryOfFile cuts at the last separator, "\" or "/", in mixed, Windows and
''' URL-style paths.
''' </summary>
Public Class GlobalTests
    <Fact>
    Public Sub DirectoryOfFile_TakesTheLastSeparatorOfEitherKind()
        Assert.Equal("/srv/wg\Acme", Get_DirectoryOfFile("/srv/wg\Acme\Acme.wgd"))
        Assert.Equal("C:\wg\Acme", Get_DirectoryOfFile("C:\wg\Acme\Acme.wgd"))
        Assert.Equal("http://host/wg", Get_DirectoryOfFile("http://host/wg/Acme.wgd"))
    End Sub
End Class
