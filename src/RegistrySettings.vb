''' <summary>
''' Keeps the console's user preferences as public fields and moves them to and from one registry
''' key under the current user's hive. Load fills every field from that key and falls back to a
''' built-in default for each value name that is absent; Save writes every field back under the same
''' value name. The fields hold nothing stored until Load runs, so Load must come before reading
''' them. Save writes all fields unconditionally, so calling it on an instance that was never loaded
''' replaces stored values with the type defaults (False, 0, Nothing).
''' </summary>
Public Class RegistrySettings
    ''' <summary>
    ''' Strings come back as whatever text was stored, or as the empty string on first run, so code
    ''' using these fields must handle "" as well as a real value.
    ''' </summary>
    Public SFPort As String
    Public PLPort As String
    Public PLPro As Boolean
    Public PLType As Integer
    Public PLAddLap As Boolean
    Public PLExitSF As Boolean

    ''' <summary>
    ''' Integer fields such as this one are written as registry integers and read back through an
    ''' implicit conversion. A stored value that cannot convert to the field's type makes Load throw
    ''' partway, leaving the earlier fields loaded and the later ones unchanged.
    ''' </summary>
    Public BrakeButton As Integer
    Public DynamicBrake As Boolean

    ''' <summary>
    ''' Decimal fields are not registry integers, so Save writes them as text and Load converts that
    ''' text back into a Decimal.
    ''' </summary>
    Public AutoTrackCallEnabled As Boolean
    Public AutoTrackCallTime As Decimal
    Public RefuelTime As Decimal

    ''' <summary>
    ''' Load gives an empty string when no value named DBFile exists.
    ''' </summary>
    Public DBFile As String
    Public AutoConnect As Boolean

    ''' <summary>
    ''' Boolean fields are stored as the text True or False, and Load converts that text back to a
    ''' Boolean.
    ''' </summary>
    Public BlackBackground As Boolean
    Public LEDOutline As Boolean
    Public DisplayDriverName As Boolean
    Public DisplayImage As Boolean

    ''' <summary>
    ''' Each sound field defaults to the literal word Default when unset, so the stored text is
    ''' either that word or some other string the user chose.
    ''' </summary>
    Public SoundGo As String
    Public SoundWinner As String
    Public SoundLeading As String
    Public SoundLap As String
    Public SoundFantastic As String
    Public SoundPitlane As String
    Public SoundPitGo As String
    Public SoundPitStop As String
    Public SoundRaceExit As String
    Public SoundQlyFinish As String

    ''' <summary>
    ''' Without stored values the five Fuel points load as 100, 88, 75, 50 and 50. These defaults
    ''' never rise from one point to the next.
    ''' </summary>
    Public FuelLoadEnabled As Boolean
    Public FuelModel As Integer
    Public Fuel0 As Integer
    Public Fuel25 As Integer
    Public Fuel50 As Integer
    Public Fuel75 As Integer
    Public Fuel100 As Integer
    Public FuelPitlane As Integer
    Public DisableOnEmpty As Integer
    Public RefuelRate As Decimal

    ''' <summary>
    ''' Without stored values the light fields load as an empty LightIF and a zero for each of the
    ''' seven numbered light settings.
    ''' </summary>
    Public LightIF As String
    Public Red1 As Integer
    Public Red2 As Integer
    Public Red3 As Integer
    Public Red4 As Integer
    Public Red5 As Integer
    Public Green As Integer
    Public Amber As Integer
    Public LightsAutoShow As Boolean

    ''' <summary>
    ''' All six Bit flags default to False, so each stays off until a True value has been saved.
    ''' </summary>
    Public FalseStartBit As Boolean
    Public PowerStartBit As Boolean
    Public PowerEndBit As Boolean
    Public PowerSlowBit As Boolean

    Public LastLapBit As Boolean
    Public TrackCallBit As Boolean


    ''' <summary>
    ''' Track and each Car, Driver and Throttle slot load as -1 when never written. Save stores -1
    ''' as written, so that value survives a round trip.
    ''' </summary>
    Public Track As Integer
    Public RaceType As Integer
    Public RaceLimit As Integer
    Public QualifyTime As Integer

    ''' <summary>
    ''' Each numbered Car, Driver and Throttle field has its own value name of the same spelling.
    ''' Adding a seventh slot needs a new field plus a matching line in both Load and Save.
    ''' </summary>
    Public Car1 As Integer
    Public Car2 As Integer
    Public Car3 As Integer
    Public Car4 As Integer
    Public Car5 As Integer
    Public Car6 As Integer
    Public Driver1 As Integer
    Public Driver2 As Integer
    Public Driver3 As Integer
    Public Driver4 As Integer
    Public Driver5 As Integer
    Public Driver6 As Integer
    Public Throttle1 As Integer
    Public Throttle2 As Integer
    Public Throttle3 As Integer
    Public Throttle4 As Integer
    Public Throttle5 As Integer
    Public Throttle6 As Integer

    ''' <summary>
    ''' Reads one value per field, in field order, from the fixed key path. GetValue returns the
    ''' supplied default when the value name is missing, and the returned Object is converted
    ''' implicitly to each field's declared type.
    ''' </summary>
    Public Sub Load()
        ' Creates the key if it is missing and closes the handle at once. GetValue returns
        ' Nothing, not the default, when the key itself does not exist. Without this step a first
        ' run would give the fields Nothing: False for Booleans, 0 for numbers, and Nothing for
        ' strings in place of "" or Default.
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\SSD Console").Close()
        ' The path string here and in every other call must stay identical to the subkey created
        ' above. A mismatch reads from a key that may not exist and yields Nothing.
        SFPort = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "SFPort", "")
        PLPort = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "PLPort", "")
        ' The False default is a Boolean, but once Save has run the stored value is text, and
        ' converting it back gives a Boolean again.
        PLPro = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "PLPro", False)
        ' The enum default is converted to Integer, which is the type Save later writes back.
        PLType = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "PLType", Powerbase.PBType.PitEntry)
        PLAddLap = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "PLAddLap", False)
        PLExitSF = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "PLExitSF", True)

        BrakeButton = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "BrakeButton", 1)
        DynamicBrake = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "DynamicBrake", True)

        AutoTrackCallEnabled = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "AutoTrackCallEnabled", True)
        ' The default 1.0 is a Double literal and is converted to Decimal on assignment.
        ' RefuelTime works the same way with 0.5.
        AutoTrackCallTime = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "AutoTrackCallTime", 1.0)
        RefuelTime = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "RefuelTime", 0.5)

        DBFile = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "DBFile", "")
        AutoConnect = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "AutoConnect", False)

        BlackBackground = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "BlackBackground", True)
        LEDOutline = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "LEDOutline", True)
        DisplayDriverName = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "DisplayDriverName", True)
        DisplayImage = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "DisplayImage", False)

        SoundGo = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundGo", "Default")
        SoundWinner = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundWinner", "Default")
        SoundLeading = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundLeading", "Default")
        SoundLap = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundLap", "Default")
        SoundFantastic = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundFantastic", "Default")
        SoundPitlane = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundPitlane", "Default")
        SoundPitGo = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundPitGo", "Default")
        SoundPitStop = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundPitStop", "Default")
        SoundRaceExit = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundRaceExit", "Default")
        SoundQlyFinish = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundQlyFinish", "Default")

        FuelLoadEnabled = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "FuelLoadEnabled", True)
        ' Like PLType, the default comes from a Powerbase member and is stored and reloaded as an
        ' Integer.
        FuelModel = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "FuelModel", Powerbase.FuelModelPower)
        ' Example: on a first run none of the Fuel names exist, so Fuel0 becomes 100 and Fuel25
        ' becomes 88. After the user stores 90 for Fuel25 and Save runs, the next Load returns 90
        ' for it and the defaults for the rest.
        Fuel0 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Fuel0", 100)
        Fuel25 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Fuel25", 88)
        Fuel50 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Fuel50", 75)
        Fuel75 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Fuel75", 50)
        Fuel100 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Fuel100", 50)
        FuelPitlane = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "FuelPitlane", 40)
        DisableOnEmpty = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "DisableOnEmpty", Powerbase.FuelEmptyIgnore)
        ' The Integer default 5 widens to Decimal 5. After a save the stored text is parsed as a
        ' Decimal.
        RefuelRate = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "RefuelRate", 5)

        ' An empty LightIF with all seven numbered values at 0 is what Load produces for a user
        ' who has never saved.
        LightIF = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "LightIF", "")
        Red1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Red1", 0)
        Red2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Red2", 0)
        Red3 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Red3", 0)
        Red4 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Red4", 0)
        Red5 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Red5", 0)
        Green = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Green", 0)
        Amber = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Amber", 0)
        LightsAutoShow = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "LightsAutoShow", True)

        FalseStartBit = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "FalseStartBit", False)
        PowerStartBit = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "PowerStartBit", False)
        PowerEndBit = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "PowerEndBit", False)
        PowerSlowBit = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "PowerSlowBit", False)
        LastLapBit = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "LastLapBit", False)
        TrackCallBit = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "TrackCallBit", False)

        ' RaceType takes its default from a RaceControl enum member converted to Integer, and
        ' RaceLimit and QualifyTime use plain numbers, 10 and 5.
        Track = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Track", -1)
        RaceType = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "RaceType", RaceControl.RaceTypes.TypeGRP)
        RaceLimit = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "RaceLimit", 10)
        QualifyTime = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "QualifyTime", 5)

        ' The eighteen slot lines differ only in value name and field. A name copied wrongly would
        ' load one slot from another slot's stored value without any error.
        Car1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Car1", -1)
        Car2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Car2", -1)
        Car3 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Car3", -1)
        Car4 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Car4", -1)
        Car5 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Car5", -1)
        Car6 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Car6", -1)
        Driver1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Driver1", -1)
        Driver2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Driver2", -1)
        Driver3 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Driver3", -1)
        Driver4 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Driver4", -1)
        Driver5 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Driver5", -1)
        Driver6 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Driver6", -1)
        Throttle1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Throttle1", -1)
        Throttle2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Throttle2", -1)
        Throttle3 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Throttle3", -1)
        Throttle4 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Throttle4", -1)
        Throttle5 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Throttle5", -1)
        Throttle6 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Throttle6", -1)
    End Sub

    ''' <summary>
    ''' Writes every field under the value name Load reads, so the two methods must list the same
    ''' names. A name present only in Save is written but never loaded back, and one present only in
    ''' Load always returns its default.
    ''' </summary>
    Public Sub Save()
        ' Makes sure the key exists before the writes, the same way Load does, and releases the
        ' handle straight away.
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\SSD Console").Close()
        ' A string field holding Nothing at this point would be passed to SetValue as Nothing, so
        ' Save is expected to follow Load or explicit assignment of every string field.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "SFPort", SFPort)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "PLPort", PLPort)
        ' A Boolean is not an integer or string registry type, so it is stored as the text of the
        ' value, which Load turns back into a Boolean.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "PLPro", PLPro)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "PLType", PLType)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "PLAddLap", PLAddLap)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "PLExitSF", PLExitSF)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "BrakeButton", BrakeButton)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "DynamicBrake", DynamicBrake)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "AutoTrackCallEnabled", AutoTrackCallEnabled)
        ' Decimal values are likewise written as their text form, such as 1.0 or 0.5, and depend
        ' on Load converting that text back.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "AutoTrackCallTime", AutoTrackCallTime)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "RefuelTime", RefuelTime)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "DBFile", DBFile)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "AutoConnect", AutoConnect)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "BlackBackground", BlackBackground)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "LEDOutline", LEDOutline)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "DisplayDriverName", DisplayDriverName)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "DisplayImage", DisplayImage)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundGo", SoundGo)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundWinner", SoundWinner)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundLeading", SoundLeading)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundLap", SoundLap)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundFantastic", SoundFantastic)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundPitlane", SoundPitlane)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundPitGo", SoundPitGo)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundPitStop", SoundPitStop)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundRaceExit", SoundRaceExit)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "SoundQlyFinish", SoundQlyFinish)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "FuelLoadEnabled", FuelLoadEnabled)
        ' Integer fields are written as registry integers, so FuelModel, the Fuel points and
        ' DisableOnEmpty keep their numeric type in storage.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "FuelModel", FuelModel)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Fuel0", Fuel0)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Fuel25", Fuel25)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Fuel50", Fuel50)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Fuel75", Fuel75)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Fuel100", Fuel100)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "FuelPitlane", FuelPitlane)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "DisableOnEmpty", DisableOnEmpty)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "RefuelRate", RefuelRate)

        ' LightIF is written as a string even when empty, so after one save Load finds the name
        ' and no longer uses its default.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "LightIF", LightIF)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Red1", Red1)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Red2", Red2)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Red3", Red3)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Red4", Red4)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Red5", Red5)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Green", Green)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Amber", Amber)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "LightsAutoShow", LightsAutoShow)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "FalseStartBit", FalseStartBit)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "PowerStartBit", PowerStartBit)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "PowerEndBit", PowerEndBit)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "PowerSlowBit", PowerSlowBit)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "LastLapBit", LastLapBit)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "TrackCallBit", TrackCallBit)

        ' Track and the race fields are written as integers, including -1 when no value has been
        ' set.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Track", Track)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "RaceType", RaceType)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "RaceLimit", RaceLimit)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "QualifyTime", QualifyTime)
        ' The slot writes follow the same Car, Driver, Throttle order as Load. The order does not
        ' matter for storage, but keeping it lets each Save line be checked against its Load line.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Car1", Car1)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Car2", Car2)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Car3", Car3)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Car4", Car4)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Car5", Car5)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Car6", Car6)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Driver1", Driver1)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Driver2", Driver2)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Driver3", Driver3)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Driver4", Driver4)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Driver5", Driver5)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Driver6", Driver6)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Throttle1", Throttle1)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Throttle2", Throttle2)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Throttle3", Throttle3)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Throttle4", Throttle4)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Throttle5", Throttle5)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Throttle6", Throttle6)
    End Sub
End Class
