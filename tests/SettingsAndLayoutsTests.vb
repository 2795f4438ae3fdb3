Imports BusinessCardVersion3

Public Class SettingsAndLayoutsTests

    ''' <summary>
    ''' The application and section names act as keys inside the settings file; the last assert
    ''' shows that the section scopes the key.
    ''' </summary>
    Private Const APP As String = "BRITEREX Business Card Creator"
    Private Const SECTION As String = "Application Settings"

    <Fact>
    Public Sub SettingsWrittenByOneInstanceAreReadBackByANewOne()
        ' The settings file sits beside the executable and is deleted first, so the reader sees
        ' only this run's writes.
        Dim settingsFile As String = Path.Combine(Windows.Forms.Application.StartupPath, "BusinessCardSettings.xml")
        File.Delete(settingsFile)

        Dim writer As New XMLSettings(False)
        writer.SaveSetting(APP, SECTION, "lastprofile", "C:\cards\me.abcp")
        writer.SaveSetting(APP, SECTION, "windowx", 120)
        writer.SaveSetting(APP, SECTION, "grid", False)
        ' A second write to the same key replaces the first, so 140 and not 120 is read back.
        writer.SaveSetting(APP, SECTION, "windowx", 140)

        ' A separate instance reads the values back. The asserts pass only if the writer stored
        ' them where a new instance finds them.
        Dim reader As New XMLSettings(False)
        Assert.Equal("C:\cards\me.abcp", reader.GetSetting(APP, SECTION, "lastprofile", ""))
        ' String, integer and Boolean values round-trip with their types. A key never written
        ' returns the supplied default (-1), and so does a key written only under a different
        ' section.
        Assert.Equal(140, reader.GetSetting(APP, SECTION, "windowx", -1))
        Assert.Equal(False, reader.GetSetting(APP, SECTION, "grid", True))
        Assert.Equal(-1, reader.GetSetting(APP, SECTION, "windowy", -1))
        Assert.Equal("yes", reader.GetSetting(APP, "Other Section", "lastprofile", "yes"))
    End Sub

    ''' <summary>
    ''' Each test loads its own instance, so additions made by AddCustomLayout do not carry over
    ''' between tests.
    ''' </summary>
    Private Shared Function LoadedLayouts() As PredefinedPageLayouts
        Dim layouts As New PredefinedPageLayouts()
        layouts.Load()
        Return layouts
    End Function

    <Fact>
    Public Sub EveryManufacturerHasCardStocksInTheShippedData()
        Dim layouts As PredefinedPageLayouts = LoadedLayouts()

        For Each manufacturer As String In layouts.ManufacturerNames
            Assert.NotNull(layouts.GetCardStocksForManufacturer(manufacturer))
        Next
        Assert.Contains("8371 - Ink Jet Business Cards, White", layouts.GetCardStocksForManufacturer("Avery"))
        ' The manufacturer lookup is case-sensitive: the lower-case spelling yields Nothing rather
        ' than the list.
        Assert.Null(layouts.GetCardStocksForManufacturer("avery"))
        ' The shipped data holds exactly one custom layout name.
        Assert.Equal(New String() {"Wide Margins"}, layouts.CustomLayoutNames)
    End Sub

    <Fact>
    Public Sub PageLayoutsAreFoundFromTheirListEntryOrSku()
        Dim layouts As PredefinedPageLayouts = LoadedLayouts()

        ' GetPageLayout matches the whole list entry ("SKU - description"). The bare SKU, an empty
        ' string, or the right entry under another manufacturer all yield Nothing.
        Dim avery As PageLayout = layouts.GetPageLayout("Avery", "8371 - Ink Jet Business Cards, White")
        Assert.Equal(PageLayout.MeasurementUnitValue.Inch, avery.MeasurementUnit)
        Assert.Equal(8.5F, avery.PaperWidth)
        Assert.Null(layouts.GetPageLayout("Avery", "8371"))
        Assert.Null(layouts.GetPageLayout("Avery", ""))
        Assert.Null(layouts.GetPageLayout("Sigel", "8371 - Ink Jet Business Cards, White"))

        ' Lookup by SKU is also case-sensitive, as the lower-case SKU returning Nothing shows.
        Dim sigel As PageLayout = layouts.GetPageLayoutByManufacturerNameAndSKU("Sigel", "DP839")
        Assert.Equal(PageLayout.MeasurementUnitValue.Millimeter, sigel.MeasurementUnit)
        Assert.Equal(PageLayout.PaperTypeValue.A4, sigel.PaperType)
        Assert.Null(layouts.GetPageLayoutByManufacturerNameAndSKU("Sigel", "dp839"))

        ' Custom lookup trims the name and ignores case, and custom layouts report "Custom" as
        ' their manufacturer. A predefined SKU is not found among them.
        Assert.Equal("Custom", layouts.GetCustomPageLayout("  wide MARGINS ").ManufacturerName)
        Assert.Null(layouts.GetCustomPageLayout("8371"))
    End Sub

    <Fact>
    Public Sub PitchBecomesSpacingAndLandscapeSwapsIt()
        ' The loaded layout's pitch values are turned into the gaps between cards: 0.5
        ' horizontally and 0.25 vertically.
        Dim layout As PageLayout = LoadedLayouts().GetPageLayoutByManufacturerNameAndSKU("Avery", "8869")
        Assert.Equal(0.5F, layout.HorizontalSpacing)
        Assert.Equal(0.25F, layout.VerticalSpacing)

        ' Landscape exchanges the card's width and height (3.5 × 2 becomes 2 × 3.5) and exchanges
        ' the two spacings; the margins are then checked at 0.5 top and 1.25 left.
        layout.SetLandscapeValues()
        Assert.Equal(2.0F, layout.CardWidth)
        Assert.Equal(3.5F, layout.CardHeight)
        Assert.Equal(0.25F, layout.HorizontalSpacing)
        Assert.Equal(0.5F, layout.VerticalSpacing)
        Assert.Equal(0.5F, layout.TopMargin)
        Assert.Equal(1.25F, layout.LeftMargin)
    End Sub

    <Fact>
    Public Sub AddCustomLayoutReplacesBySkuOrAppends()
        Dim layouts As PredefinedPageLayouts = LoadedLayouts()
        ' Replacement is judged by the count staying at this baseline; appending raises it by one.
        Dim count As Integer = layouts.Count

        Dim replacement As New PageLayout()
        replacement.ManufacturerName = "Custom"
        ' The SKU differs from "Wide Margins" only in case and a trailing space. It still replaces
        ' that entry, so the count is unchanged and the new width is what the lookup returns.
        replacement.ProductSKU = "WIDE margins "
        replacement.CardWidth = 3.0F
        layouts.AddCustomLayout(replacement)
        Assert.Equal(count, layouts.Count)
        Assert.Equal(3.0F, layouts.GetCustomPageLayout("Wide Margins").CardWidth)

        Dim added As New PageLayout()
        added.ManufacturerName = "Custom"
        added.ProductSKU = "Mine"
        ' A new SKU is appended as the same instance at the end of the list (index count), and the
        ' custom names grow to two.
        layouts.AddCustomLayout(added)
        Assert.Equal(count + 1, layouts.Count)
        Assert.Same(added, layouts.PredefinedPageLayouts(count))
        Assert.Equal(2, layouts.CustomLayoutNames.Length)
    End Sub

End Class
