Imports ClassErrorData

Public Class ErrorDataTests

    <Fact>
    Public Sub ErrorsAreCollectedAndWalked()
        ' A new ErrorData has no current error, so Values() returns Nothing until Add and
        ' LastError make the new entry current.
        Dim errs As New ErrorData()
        Assert.Null(errs.Values())
        For i As Integer = 1 To 3
            errs.Add()
            errs.LastError()
            errs.Values().ErrorCode = i
        Next
        Assert.Equal(3L, errs.Count())
        errs.FirstError()
        Assert.Equal(1, errs.Values().ErrorCode)
        errs.NextError()
        Assert.Equal(2, errs.Values().ErrorCode)
        ' Moves past either end stop at that end. GoToError(7), and NextError after it, both rest
        ' on the third error. GoToError(-4) followed by PreviousError rests on the first.
        errs.GoToError(7)
        Assert.Equal(3, errs.Values().ErrorCode)
        errs.NextError()
        Assert.Equal(3, errs.Values().ErrorCode)
        errs.GoToError(-4)
        errs.PreviousError()
        Assert.Equal(1, errs.Values().ErrorCode)
        errs.Clear()
        Assert.Null(errs.Values())
    End Sub

End Class
