''' <summary>
''' Opens each named sample form and finds its MapLite control named "Map1". It then checks the
''' layers that form's load added, by joining their ShapeName values with single spaces in layer
''' order and comparing the result with the expected string. Because the whole string is compared,
''' the same layers in a different order fail the case. The Using block disposes each form after its
''' case.
''' </summary>
Public Class StartTests
    <Theory>
    <InlineData("ComboQuery", "texascounties")>
    <InlineData("CustomSymbolsApp", "mexico cities")>
    <InlineData("DistanceQueriesApp", "austintracts austinroads austinschools")>
    <InlineData("ImageApp", "unionspringroads")>
    <InlineData("LabelValueRenderersApp", "europecountries europecities")>
    <InlineData("LayerInfoApp", "texascounties")>
    <InlineData("MapEvents", "states roads cities")>
    <InlineData("SQLApp", "texascounties")>
    <InlineData("SelectedInfoApp", "texascounties")>
    <InlineData("ShapesFromLayersApp", "texascounties texasroads texasmaincities")>
    <InlineData("SpatialQueriesApp", "texascounties texasroads texascities")>
    <InlineData("StreetMapApp", "austinwater austinpolys austinrails austinstreets austinpoints")>
    <InlineData("SymbolCollectionApp", "mexico cities")>
    <InlineData("ValueRenderersApp", "utahstate utahhydropoly utahhydroline utahurban")>
    Sub EachFormOpensWithTheLayersItsLoadAdds(ByVal name As String, ByVal layers As String)
        Using form As Form = FormHost.Open(name)
            Dim map As MapSuite.WinformsLite.MapLite = FormHost.Find(Of MapSuite.WinformsLite.MapLite)(form, "Map1")
            Assert.Equal(layers, String.Join(" ", map.Layers.Select(Function(l) l.ShapeName)))
        End Using
    End Sub
End Class
