''' <summary>The helpers of module xtapi that every list rests on.</summary>
Public Class XtapiTests
    ''' <summary>
    ''' Positions count from 1. Position 0, a position past the last token, or an empty field
    ''' between delimiters all give "". The third argument sets a multi-character delimiter.
    ''' </summary>
    <Test> Public Sub GetTokenCountsFromOne()
        Assert.AreEqual("a", XTGetToken("a;bb;c", 1))
        Assert.AreEqual("bb", XTGetToken("a;bb;c", 2))
        Assert.AreEqual("c", XTGetToken("a;bb;c", 3))
        Assert.AreEqual("", XTGetToken("a;bb;c", 4))
        Assert.AreEqual("", XTGetToken("a;bb;c", 0))
        Assert.AreEqual("", XTGetToken("a;;c", 2))
        Assert.AreEqual("b", XTGetToken("a||b", 2, "||"))
    End Sub

    <Test> Public Sub GetTokenWithoutDelimiterGivesTheWholeText()
        Assert.AreEqual("abc", XTGetToken("abc", 1))
        Assert.AreEqual("", XTGetToken("abc", 2))
    End Sub

    ''' <summary>
    ''' Only CrLf and a lone Cr split; a bare Lf stays inside its line, and a trailing CrLf yields a
    ''' final empty entry.
    ''' </summary>
    <Test> Public Sub StringlistSplitsAtCrLfAndLoneCr()
        CollectionAssert.AreEqual({"a", "b", "c" & vbLf & "d"}, XTBuildStringlistFromString("a" & vbCrLf & "b" & vbCr & "c" & vbLf & "d"))
        CollectionAssert.AreEqual({"a", ""}, XTBuildStringlistFromString("a" & vbCrLf))
    End Sub
End Class
