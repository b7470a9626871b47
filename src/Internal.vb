''' <summary>
''' Plain value records with no behaviour, grouping names, file paths, model and texture names and
''' IDs so callers can pass them as one unit; assigning a structure copies its fields, but array
''' fields such as BLPs and the ItemCol slots copy only the reference, so copies share elements.
''' </summary>
Friend Structure RaceData
    Dim DisplayName As String
    Dim InternalName As String
    Dim DataPath As String
    Dim ShortPath As String
End Structure

Friend Structure WDBInfo
    Dim DisplayID As Integer
    Dim ModelLeft As String
    Dim ModelRight As String
    Dim TextureLeft As String
    Dim TextureRight As String
End Structure

Structure RealInfoStruct
    Dim Name As String
    Dim Model As String
    Dim BLP As String
End Structure

Structure XMLSave
    Dim Name As String
    Dim Value As String
End Structure

Structure Mount
    Dim ShortName As String
    Dim Path As String
    Dim Loc As String
    Dim HasBlps As Boolean
    Dim BLPs() As BLP
End Structure

Structure BLP
    Dim Name As String
    Dim Path As String
End Structure

Structure ItemInfo
    Dim Name As String
    Dim DisplayID As Integer
    Dim Model As String
    Dim BLP As String
End Structure

''' <summary>
''' Each array stays Nothing until it is assigned.
''' </summary>
Structure ItemCol
    Dim Ammo() As ItemInfo
    Dim Head() As ItemInfo
    Dim Shield() As ItemInfo
    Dim Shoulder() As ItemInfo
    Dim Weapon() As ItemInfo
End Structure

Structure DBCInfo
    Dim Name As String
    Dim ItemId As Integer
    Dim OrginalID As Integer
End Structure
