Imports Xunit

Public Class NativePathMethodsTests

    <Fact>
    Public Sub GetShortPathNameReturnsAnExistingPath()
        Dim path = IO.Path.GetTempPath()
        ' Passing no buffer and a size of zero asks for the buffer size needed, including the
        ' terminating null.
        Dim size = NativePathMethods.GetShortPathName(path, Nothing, 0)
        Dim shortPath As New Text.StringBuilder(size)
        ' The second call's count excludes the terminator, so it matches the input length only if
        ' the temp path is already in short form.
        Assert.Equal(path.Length, NativePathMethods.GetShortPathName(path, shortPath, size))
        Assert.Equal(path, shortPath.ToString())
    End Sub

End Class
