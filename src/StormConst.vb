''' <summary>
''' These values are passed to StormLib or compared with its results, so each must equal the
''' library's own definition.
''' </summary>
Module StormConst
'
' MPQ Constants
'

Public Const ID_MPQ                 As Integer = &H1A51504D     ' MPQ archive header ID ('MPQ\x1A')
''' <summary>
''' Both IDs are the signature bytes read as a little-endian Integer, low byte first.
''' </summary>
Public Const ID_MPQ_SHUNT           As Integer = &H1B51504D     ' MPQ shunt ID ('MPQ\x1B')

Public Const ERROR_AVI_FILE         As Integer = 10000

''' <summary>
''' MPQAddFile asks for 2000 entries, which lies within these bounds.
''' </summary>
Public Const HASH_TABLE_SIZE_MIN    As Integer = 4              ' Minimum number of entries in the hash table
Public Const HASH_TABLE_SIZE_MAX    As Integer = 262144         ' Maximum number of entries in the hash table
''' <summary>
''' As Integer these hex values are -2 and -1. They match an unsigned table entry read into a signed
''' Integer.
''' </summary>
Public Const HASH_ENTRY_DELETED     As Integer = &HFFFFFFFE     ' Block index for deleted hash entry
Public Const HASH_ENTRY_FREE        As Integer = &HFFFFFFFF     ' Block index for free hash entry

Public Const SFILE_OPEN_HARD_DISK_FILE As Integer = 2           ' Open the file only on the hard disk.
Public Const SFILE_OPEN_CDROM_FILE     As Integer = 3           ' Open the file only on CDROM.

'----------------------------------------------------------------------------------------------------------------------

Public Const SFILE_OPEN_FROM_MPQ    As Integer = &H0
Public Const SFILE_OPEN_BY_INDEX    As Integer = &H1
''' <summary>
''' &amp;HFFFFFFFF here is -1 as an Integer.
''' </summary>
Public Const SFILE_OPEN_LOCAL_FILE  As Integer = &HFFFFFFFF

'
' Flags for MPQ archives:
'

Public Const MPQ_FLAG_CHANGED         As Integer = &H1              ' If set, it means that (listfile) or (attributes) have changed
Public Const MPQ_FLAG_PROTECTED       As Integer = &H2              ' Means the MPQ has weak digital signature

'
' Flags for files.
'
Public Const MPQ_FILE_IMPLODE        As Integer = &H100             ' Implode method (By PKWARE Data Compression Library)
Public Const MPQ_FILE_COMPRESS       As Integer = &H200             ' Compress methods (By multiple methods)
''' <summary>
''' A mask over IMPLODE and COMPRESS. Test a file's flags with And against it, not with equality.
''' </summary>
Public Const MPQ_FILE_COMPRESSED     As Integer = &HFF00            ' File is compressed
Public Const MPQ_FILE_ENCRYPTED      As Integer = &H10000           ' Indicates whether file is encrypted
Public Const MPQ_FILE_FIXSEED        As Integer = &H20000           ' File decrypt seed has to be fixed
Public Const MPQ_FILE_SINGLE_UNIT    As Integer = &H1000000         ' Indicates that file is stored as single unit
Public Const MPQ_FILE_DUMMY_FILE     As Integer = &H2000000         ' File is a deletion marker, indicates that the file no longer exists.
Public Const MPQ_FILE_HAS_EXTRA      As Integer = &H4000000         ' flag used in .001 patches
Public Const MPQ_FILE_EXISTS         As Integer = &H80000000        ' Set if file exists, reset when the file was deleted

''' <summary>
''' Shares its value with MPQ_FILE_EXISTS; the meaning depends on whether the value is an add flag
''' or a stored file flag. MPQAddFile leaves it out, so an existing name returns
''' ERROR_ALREADY_EXISTS.
''' </summary>
Public Const MPQ_FILE_REPLACEEXISTING As Integer = &H80000000        ' Add the file to the archive, even if exists.

'
' Compression types for multiple compressions
'
Public Const MPQ_COMPRESSION_HUFFMANN  As Integer = &H1
''' <summary>
''' Bit values, so several can be combined with Or.
''' </summary>
Public Const MPQ_COMPRESSION_ZLIB      As Integer = &H2
Public Const MPQ_COMPRESSION_PKWARE    As Integer = &H8
Public Const MPQ_COMPRESSION_BZIP2     As Integer = &H10
Public Const MPQ_COMPRESSION_WAVE_MONO As Integer = &H40               ' Mono IMA ADPCM compression
Public Const MPQ_COMPRESSION_WAVE_STEREO As Integer = &H80             ' Stereo IMA ADPCM compression

''' <summary>
''' Only meaningful with the wave compressions.
''' </summary>
Public Const MPQ_WAVE_QUALITY_HIGH      As Integer = 0                 ' 44.1 -> Can't hear
Public Const MPQ_WAVE_QUALITY_MEDIUM    As Integer = 1                 ' 22.1 -> Incredible
Public Const MPQ_WAVE_QUALITY_LOW       As Integer = 2                 ' 11.1 -> You know this?

'
' Values for SFileGetFileInfo
'
Public Const SFILE_INFO_ARCHIVE_SIZE      As Integer = 1
Public Const SFILE_INFO_HASH_TABLE_SIZE   As Integer = 2
Public Const SFILE_INFO_BLOCK_TABLE_SIZE  As Integer = 3
Public Const SFILE_INFO_BLOCK_SIZE        As Integer = 4
Public Const SFILE_INFO_HASH_TABLE        As Integer = 5
Public Const SFILE_INFO_BLOCK_TABLE       As Integer = 6
Public Const SFILE_INFO_NUM_FILES         As Integer = 7
Public Const SFILE_INFO_HASH_INDEX        As Integer = 8
Public Const SFILE_INFO_CODENAME1         As Integer = 9
Public Const SFILE_INFO_CODENAME2         As Integer = 10
Public Const SFILE_INFO_LOCALEID          As Integer = 11
Public Const SFILE_INFO_BLOCKINDEX        As Integer = 12
Public Const SFILE_INFO_FILE_SIZE         As Integer = 13
Public Const SFILE_INFO_COMPRESSED_SIZE   As Integer = 14
Public Const SFILE_INFO_FLAGS             As Integer = 15
Public Const SFILE_INFO_POSITION          As Integer = 16
Public Const SFILE_INFO_SEED              As Integer = 17
Public Const SFILE_INFO_SEED_UNFIXED      As Integer = 18

'
' Callback syncronization markers
'

Public Const CCB_CHECKING_FILES        As Integer = 1
Public Const CCB_CHECKING_HASH_TABLE   As Integer = 2
Public Const CCB_COPYING_NON_MPQ_DATA  As Integer = 3
Public Const CCB_COMPACTING_FILES      As Integer = 4
Public Const CCB_CLOSING_ARCHIVE       As Integer = 5

'
' Special filename for file list
'
Public Const LISTFILE_NAME                  As String = "(listfile)"
Public Const SIGNATURE_NAME                 As String = "(signature)"
Public Const ATTRIBUTES_NAME                As String = "(attributes)"

'
' Macros and big constants
'

Public Const STORMLIB_VERSION           As Integer = 1549
''' <summary>
''' Format version numbers differ from the create flags below: version 2 is 1 here but &amp;H10000
''' there.
''' </summary>
Public Const MPQ_FORMAT_VERSION_1       As Integer = 0
Public Const MPQ_FORMAT_VERSION_2       As Integer = 1

'
' Mask for SFileOpenArchive
'
Public Const MPQ_OPEN_NO_LISTFILE       As Integer = 1      ' Don't load the internal listfile
Public Const MPQ_OPEN_NO_ATTRIBUTES     As Integer = 2      ' Don't open the attributes
'
' Values for Attributes file
'
Public Const MPQ_ATTRIBUTE_CRC32        As Integer = 1
Public Const MPQ_ATTRIBUTE_FILETIME     As Integer = 2
Public Const MPQ_ATTRIBUTE_MD5          As Integer = 4

'
' Values for SFileCreateArchive
'
Public Const MPQ_CREATE_ARCHIVE_V1      As Integer = 0  ' Creates archive of version 1
Public Const MPQ_CREATE_ARCHIVE_V2      As Integer = &H10000   ' Creates archive of version 2
Public Const MPQ_CREATE_ATTRIBUTES      As Integer = &H100000  ' Also add the (attributes) file
Public Const MPQ_ATTRIBUTES_V1          As Integer = 100       ' Internal version of the (attributes) file

'
' Values for SFileExtractFile
'

Public Const CREATE_NEW         As Integer = 1      'Creates a new file. The function  fails if the specified file already exists
''' <summary>
''' MPQAddFile passes OPEN_ALWAYS, so the archive is opened if present and created if not.
''' </summary>
Public Const CREATE_ALWAYS      As Integer = 2      'Creates a new file. The function overwrites the file if it exists
Public Const OPEN_EXISTING      As Integer = 3      'Opens the file. The function fails if the file does not exist
Public Const OPEN_ALWAYS        As Integer = 4      'Opens the file, if it exists. If the file does not exist, the function creates the file

''' <summary>
''' TranslateMPQError names exactly these codes. A code added here needs a matching Case there, or
''' it translates to an empty string.
''' </summary>
Public Const ERROR_SUCCESS             As Integer = 0
Public Const ERROR_INVALID_FUNCTION    As Integer = 1
Public Const ERROR_FILE_NOT_FOUND      As Integer = 2
Public Const ERROR_ACCESS_DENIED       As Integer = 5
Public Const ERROR_NOT_ENOUGH_MEMORY   As Integer = 8
Public Const ERROR_BAD_FORMAT          As Integer = 11
Public Const ERROR_NO_MORE_FILES       As Integer = 18
Public Const ERROR_GEN_FAILURE         As Integer = 31
Public Const ERROR_HANDLE_EOF          As Integer = 38
Public Const ERROR_HANDLE_DISK_FULL    As Integer = 39
Public Const ERROR_NOT_SUPPORTED       As Integer = 50
Public Const ERROR_INVALID_PARAMETER   As Integer = 87
Public Const ERROR_DISK_FULL           As Integer = 112
Public Const ERROR_CALL_NOT_IMPLEMENTED As Integer = 120
Public Const ERROR_ALREADY_EXISTS      As Integer = 183
Public Const ERROR_CAN_NOT_COMPLETE    As Integer = 1003
Public Const ERROR_PARAMETER_QUOTA_EXCEEDED As Integer = 1283    ' Error quota exceeded while adding file
Public Const ERROR_FILE_CORRUPT        As Integer = 1392
Public Const ERROR_INSUFFICIENT_BUFFER As Integer = 122           ' Insufficient buffer for returning data

End Module
