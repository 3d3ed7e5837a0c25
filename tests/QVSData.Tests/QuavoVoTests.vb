Imports QuavoVo

Public Class QuavoVoTests

    <Fact>
    Public Sub UsgsGeoJsonFeedBecomesOneRowPerQuake()
        Dim feed As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(feed,
            "{""type"":""FeatureCollection"",""metadata"":{""count"":2},""features"":[" &
            "{""type"":""Feature"",""properties"":{""mag"":4.5,""place"":""Fiji""},""geometry"":{""type"":""Point""},""id"":""us1""}," &
            "{""type"":""Feature"",""properties"":{""mag"":2.1,""place"":""Alaska""},""geometry"":{""type"":""Point""},""id"":""ak2""}]}")
        Dim reader As New CJSONReader()
        reader.FileToParse = feed
        ' Each feature becomes one string of key=value pairs joined by "|", taken from properties
        ' and then geometry in file order. The feature id and the collection's own type and
        ' metadata are left out, so the first feature gives "mag=4.5|place=Fiji|type=Point".
        Dim rows As List(Of String) = reader.GetUSGSRows()
        IO.File.Delete(feed)

        Assert.Equal(2, rows.Count)
        Assert.Equal("mag=4.5|place=Fiji|type=Point", rows(0))
        Assert.Equal("mag=2.1|place=Alaska|type=Point", rows(1))

        ' An object inside the properties object does not stop the parse.
        IO.File.WriteAllText(feed,
            "{""type"":""FeatureCollection"",""features"":[" &
            "{""type"":""Feature"",""properties"":{""mag"":4.5,""products"":{""code"":""x""},""place"":""Fiji""},""geometry"":{""type"":""Point""},""id"":""us1""}]}")
        rows = reader.GetUSGSRows()
        IO.File.Delete(feed)
        Assert.Equal(1, rows.Count)
        ' Only place=Fiji is required, so how the nested products object shows in the row is left
        ' open.
        Assert.Contains("place=Fiji", rows(0))
    End Sub

    <Fact>
    Public Sub MissingFileGivesNoRows()
        Dim reader As New CJSONReader()
        reader.FileToParse = IO.Path.Combine(IO.Path.GetTempPath(), "no-such-feed.json")
        ' A file that does not exist gives an empty list, not an exception.
        Assert.Empty(reader.GetUSGSRows())
    End Sub

End Class
