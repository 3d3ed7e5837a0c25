''' <summary>
''' What a line of an ANSS file says about the file: a header of one of the catalogue CSV layouts,
''' the start of a GeoJSON feature collection, a catsearch data line, a line to skip, or a layout
''' that is known but not read (UnknownFileType) or not known at all (UnsupportedFileType).
''' </summary>
Public Enum AnssCsvFileType As Integer
    UnknownFileType = 0
    UnsupportedFileType = 1
    NullLine = 2
    CsvOriginalCatalogueFormat1 = 3
    CsvOriginalCatalogueFormat2 = 4
    CsvOldCatalogueFormat = 5
    CsvCatSearchFormat = 6
    GeoJsonSearchFormat = 7
End Enum

''' <summary>
''' The import format chosen on the settings tab of the ANSS import form.
''' </summary>
Public Enum DataImportTypes As Integer
    ANSSCatalogueCSV = 0
    ANSSOldCatalogueCSV = 1
    ANSSOldCatsearchFormat = 2
    ANSSNewGeoJson = 3
End Enum

''' <summary>
''' Column indexes read from a line of the ANSS catalogue CSV
''' (DateTime,Latitude,Longitude,Depth,Magnitude,MagType,NbStations,Gap,Distance,RMS,Source,EventID).
''' Each member is the column whose value ProcessSingleOldFormatCSVLine writes into the slot it
''' fills in stInsertANSSCSV: the slot after the date is Latitude, then Longitude, then Magnitude
''' (read through mDepth), NumReportingStations (through mQuality) and Depth (through mMaxFelt).
''' </summary>
Public Enum IdxCSV As Integer
    mDateGMT = 0
    mLongitude = 1
    mLatitude = 2
    mMaxFelt = 3
    mDepth = 4
    mMagType = 5
    mQuality = 6
    mNetwork = 10
End Enum

''' <summary>
''' The two general counters of MGeneral (ResetGlobalCounter, SetGlobalCounter and the like take a
''' Short): 1 is GlobalCounter1 and 2 is GlobalCounter2.
''' </summary>
Public Enum MGCounterIDs As Short
    QuakesAdded = 1
    QuakesUpdated = 2
End Enum
