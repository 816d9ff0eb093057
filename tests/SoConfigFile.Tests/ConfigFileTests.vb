''' <summary>
''' Checks that ConfigFile keeps settings under slash-separated keys, writes them with Save and
''' reads them back with LoadCommon. The typed getters fall back to the caller's default when a key
''' is missing or its text cannot be parsed. LoadCommon's third argument decides whether a missing
''' file stays absent and empty, or is created from default contents. Every test uses the single
''' shared instance from ConfigFile.Instance(), so each one calls LoadCommon first to get a known
''' state.
''' </summary>
Public Class ConfigFileTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own GUID folder and sees no
    ''' file left by another test.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())

    <Fact>
    Public Sub ValuesSetAreSavedAndLoadedAgain()
        Dim cfg As ConfigFile = ConfigFile.Instance()
        cfg.LoadCommon(_dir, "c.xml", False)
        cfg.SetString("connection/phoneNumber", "5551234")
        cfg.SetInteger("homeUnit/ecg/nf", 3)
        cfg.SetBoolean("steth/FilterPresetab-1/LPFEnabled", False)
        cfg.Save()
        ' The asserts run after the file that Save wrote has been loaded again, so they check what
        ' was written to disk.
        cfg.LoadCommon(_dir, "c.xml", False)
        Assert.Equal("5551234", cfg.GetString("connection/phoneNumber", ""))
        Assert.Equal(3, cfg.GetInteger("homeUnit/ecg/nf", 1))
        Assert.False(cfg.GetBoolean("steth/FilterPresetab-1/LPFEnabled", True))
        ' Both lookups return the same "steth" element, so setting a deeper key reuses an existing
        ' parent instead of adding a second one.
        Assert.Same(cfg.GetNode("steth"), cfg.GetNode("steth/FilterPresetab-1").ParentNode)
    End Sub

    <Fact>
    Public Sub MissingOrUnreadableValuesGiveTheDefault()
        Dim cfg As ConfigFile = ConfigFile.Instance()
        cfg.LoadCommon(_dir, "c.xml", False)
        cfg.SetString("steth/speed", "fast")
        ' "fast" is neither an integer nor a boolean, so both typed getters return the default
        ' they were given.
        Assert.Equal(19200, cfg.GetInteger("steth/speed", 19200))
        Assert.True(cfg.GetBoolean("steth/speed", True))
        Assert.Equal("x", cfg.GetString("steth/port", "x"))
        ' A key that was never set has no node at all, rather than an empty element.
        Assert.Null(cfg.GetNode("steth/port"))
        cfg.SetBoolean("LOCALECGVIEW", True)
        ' Booleans are stored as the text "True"/"False"; a key with no slash sits directly under
        ' the root.
        Assert.Equal("True", cfg.GetString("LOCALECGVIEW", ""))
    End Sub

    <Fact>
    Public Sub AMissingFileStartsFromTheDefaultOnlyWhenAsked()
        Dim cfg As ConfigFile = ConfigFile.Instance()
        cfg.LoadCommon(_dir, "configHomeUnit.xml", False)
        Assert.Equal("", cfg.GetString("connection/hostAddress", ""))
        Assert.False(File.Exists(Path.Combine(_dir, "configHomeUnit.xml")))
        ' With True, the missing file is written out from defaults, which include hostAddress
        ' 127.0.0.1.
        cfg.LoadCommon(_dir, "configHomeUnit.xml", True)
        Assert.Equal("127.0.0.1", cfg.GetString("connection/hostAddress", ""))
        Assert.True(File.Exists(Path.Combine(_dir, "configHomeUnit.xml")))
    End Sub
End Class
