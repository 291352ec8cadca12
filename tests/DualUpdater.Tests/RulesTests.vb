Imports DualUpdater

''' <summary>
''' The rules the jobs rest on: message lookup, the language setting, the key list, the INI file
''' and the Julian days that firmware dates are compared by.
''' </summary>
Public Class RulesTests
    Inherits OwnFolderTest

    <Fact>
    Public Sub GetLangStrAnswersNamedAndBareNumbersAndBreaksLines()
        ' Takes either a LanguageString_t member or a bare number, and gives the text as stored,
        ' trailing space included.
        Assert.Equal("Waiting for device... ", getLangStr(Language.Language_t.EN, LanguageString_t.WaitForDevice))
        Assert.Equal("LINGUA", getLangStr(Language.Language_t.IT, 29))
        Assert.Equal("Es wird nicht mehr möglich sein, den DualMike auf die vorherige Version zurückzusetzen.", getLangStr(Language.Language_t.DE, 57))
        ' Two-sentence messages are joined by vbCrLf in each language tested.
        Assert.Equal("The Firmware is the same than that in the device!" & vbCrLf & "Continue anyway?", getLangStr(Language.Language_t.EN, LanguageString_t.FwEqual))
        Assert.Equal("El firmware seleccionado es el mismo que el presente en el dispositivo." & vbCrLf & "¿Continuar de todas formas?", getLangStr(Language.Language_t.SP, LanguageString_t.FwEqual))
        ' An unknown number, or a language outside the enum, gives an empty string rather than an
        ' exception.
        Assert.Equal("", getLangStr(Language.Language_t.EN, 999))
        Assert.Equal("", getLangStr(CType(9, Language.Language_t), 27))
    End Sub

    <Fact>
    Public Sub SetLinguaFallsBackToEnglish()
        Global.DualUpdater.My.Settings.LinguaSW = "8"
        ' "8" maps to TR; "9" has no language and falls back to EN.
        Assert.Equal(Language.Language_t.TR, setLingua())
        Global.DualUpdater.My.Settings.LinguaSW = "9"
        Assert.Equal(Language.Language_t.EN, setLingua())
    End Sub

    <Fact>
    Public Sub CaricaListaSecKeyFillsEverySlot()
        CaricaListaSecKey()
        Assert.Equal(2258, Lista_SecKey.Length)
        ' A slot left Nothing would throw here on k.Length, so this also proves all 2258 slots
        ' were filled.
        Assert.All(Lista_SecKey, Sub(k) Assert.Equal(16, k.Length))
    End Sub

    <Fact>
    Public Sub FileIniKeepsSectionsAndValuesAcrossSalvaAndCarica()
        Dim path = IO.Path.GetTempFileName()
        ' "Chiave = a=b" checks that spaces around the first = are trimmed and later ones stay in
        ' the value. "DataAvvio=" checks that an empty value survives saving.
        File.WriteAllLines(path, {"[Generale]", "LinguaSW=0", "DataAvvio=", "[Altro]", "Chiave = a=b"})
        Dim ini As New FileIni(path)
        ini.Carica()
        ini.GetSezioneByNome("Generale").GetParametroByNome("LinguaSW").Valore = "3"
        ini.Salva()
        Dim riletto As New FileIni(path)
        riletto.Carica()
        Assert.Equal("3", riletto.GetSezioneByNome("Generale").GetParametroByNome("LinguaSW").Valore)
        Assert.Equal("", riletto.GetSezioneByNome("Generale").GetParametroByNome("DataAvvio").Valore)
        Assert.Equal("a=b", riletto.GetSezioneByNome("Altro").GetParametroByNome("Chiave").Valore)
        ' A section not in the file gives Nothing.
        Assert.Null(riletto.GetSezioneByNome("Manca"))
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub CalToJdDifferencesAreDaysAcrossMonthAndYearEnds()
        ' 2451545.0 is the Julian day of noon on 1 January 2000; the hour argument 12 is what
        ' makes it whole.
        Assert.Equal(2451545.0, astro.cal_to_jd(1, 1, 2000, 12, 0, 0, 0))
        Assert.Equal(1.0, astro.cal_to_jd(1, 3, 2021, 0, 0, 0, 0) - astro.cal_to_jd(28, 2, 2021, 0, 0, 0, 0))
        ' 2020 is a leap year, so 28 February to 1 March is 2 days, against 1 in 2021; the last
        ' line crosses a year end.
        Assert.Equal(2.0, astro.cal_to_jd(1, 3, 2020, 0, 0, 0, 0) - astro.cal_to_jd(28, 2, 2020, 0, 0, 0, 0))
        Assert.Equal(1.0, astro.cal_to_jd(1, 1, 2022, 0, 0, 0, 0) - astro.cal_to_jd(31, 12, 2021, 0, 0, 0, 0))
    End Sub
End Class
