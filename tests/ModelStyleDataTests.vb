''' <summary>
''' Pins the 34-byte header from getMFFHeader and the style lists from getStyleNameNumber. Header
''' tests expect a 12-byte ASCII tag, then digit, name and version fields.
''' </summary>
Public Class HeaderTests
    Private Shared ReadOnly Tag As Byte() = Encoding.ASCII.GetBytes("MDB-100-100-")

    ''' <summary>
    ''' Gives a zero-padded fixed-width field; CopyTo throws if the text is longer than length.
    ''' </summary>
    Private Shared Function Field(text As String, length As Integer) As Byte()
        Dim b(length - 1) As Byte
        Encoding.ASCII.GetBytes(text).CopyTo(b, 0)
        Return b
    End Function

    <Fact>
    Public Sub Tyros5HeaderIsTagNameAndVersion()
        ' Tag plus "3000TYROS5" is 22 bytes, padded to 23 (0–22); the version then fills 23–33,
        ' giving 34.
        Dim expected = Field("MDB-100-100-3000TYROS5", 23).Concat(Field("v1.04", 11)).ToArray()
        Assert.Equal(expected, New ModelStyleData().getMFFHeader("Tyros 5"))
    End Sub

    <Fact>
    Public Sub Cvp509WritesNameAndVersionAtItsOwnOffsets()
        Dim r = New ModelStyleData().getMFFHeader("CVP 509")
        Assert.Equal(AscW("3"c), CInt(r(12)))
        ' The name starts at 16 in 8 bytes and the version at 24 in 10, unlike Tyros 5.
        Assert.Equal(Field("CVP-509", 8).Concat(Field("v1.01", 10)), r.Skip(16))
    End Sub

    <Fact>
    Public Sub UnknownEmptyAndNothingModelsLeaveDigitAndNameFieldZero()
        For Each model In {"Tyros 9", "", Nothing}
            Dim r = New ModelStyleData().getMFFHeader(model)
            Assert.Equal(34, r.Length)
            Assert.Equal(Tag, r.Take(12))
            Assert.Equal(CByte(0), r(12))
            ' These three bytes stay ASCII "000" even when the digit and name fields are zero.
            Assert.Equal(Encoding.ASCII.GetBytes("000"), r.Skip(13).Take(3))
            Assert.Equal(New Byte(17) {}, r.Skip(16))
        Next
    End Sub

    <Fact>
    Public Sub ChangingAReturnedHeaderLeavesTheNextOneAlone()
        Dim data As New ModelStyleData()
        Dim first = data.getMFFHeader("Tyros 5")
        Array.Clear(first)
        ' Clearing the first result must not reach a later call's tag, so each call returns its
        ' own bytes.
        Assert.Equal(Tag, data.getMFFHeader("Tyros 5").Take(12))
    End Sub
End Class

' Assigns Shared fields, so every such test stays in this one class and sets them back.
Public Class StyleListTests
    <Fact>
    Public Sub AssignedListComesBackAsTheSameInstanceForItsGroup()
        Dim data As New ModelStyleData()
        Assert.Null(data.getStyleNameNumber("CVP 206"))
        Dim styles = {"001 8Beat", "002 Swing"}
        ModelStyleData.Cvp210Styles = styles
        Try
            Assert.Same(styles, data.getStyleNameNumber("CVP 210"))
            ' CVP 206 gets the very array assigned to Cvp210Styles, not a copy.
            Assert.Same(styles, data.getStyleNameNumber("CVP 206"))
        Finally
            ModelStyleData.Cvp210Styles = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub UnknownNothingAndWrongCaseNamesGiveNothing()
        ModelStyleData.Tyros5Styles = {"001 8Beat"}
        Try
            Dim data As New ModelStyleData()
            ' Lookup is case-sensitive: "tyros 5" misses even with Tyros5Styles set.
            For Each model In {"Tyros 9", Nothing, "tyros 5"}
                Assert.Null(data.getStyleNameNumber(model))
            Next
        Finally
            ModelStyleData.Tyros5Styles = Nothing
        End Try
    End Sub
End Class
