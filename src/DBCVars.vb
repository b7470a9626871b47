''' <summary>
''' Holds the DBC header layout filled by GetDBCHeader and the type lists passed to LoadIntoArray,
''' one comma-separated entry per field in record order.
''' </summary>
Module DBCVars
    Public Structure DBCHeader
        Dim Signature As String
        Dim Records As Integer
        Dim Fields As Integer
        Dim RecordSize As Integer
        Dim StringBlockSize As Integer
        ''' <summary>
        ''' This value is not read from the file; it is computed as 20 plus Records times
        ''' RecordSize.
        ''' </summary>
        Dim StringBlockOffset As Integer
    End Structure

    ''' <summary>
    ''' The entry count sets the column count of the loaded table, so 21 entries give columns 0 to
    ''' 20.
    ''' </summary>
    Public Const Creature_Display_Info_String As String = "int,int,int,int,float,int,string,string,string,int,int,int,int,int,int,int,int,int,int,int,int"
    Public Const Creature_Display_Info_Extra_String As String = "int,int,bool,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,bool,string"
    Public Const Area_Table_String As String = "int,int,int,int,int,int,int,int,int,int,int,string,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,float,float"
    Public Const Item_Display_Info_String As String = "int,string,string,string,string,string,int,int,int,int,int,int,int,int,string,string,string,string,string,string,string,string,int"
End Module
