''' <summary>
''' Holds program-wide state and constants. These are a version string and title built from the
''' assembly version, two 16-by-16 color tables with the comma-separated hex strings that fill them,
''' and the Bin byte buffer with its size, name and CRC fields. All of it is shared module state, so
''' any code in the program can read or replace it. The color tables stay empty until SetupArrays
''' splits NTSC and PAL into them.
''' </summary>
Module Constants

    ''' <summary>
    ''' MajorRevision and MinorRevision are the high and low 16 bits of the Revision part, not the
    ''' Minor or Build parts. For version 1.2.3.65539 the revision is 0x00010003, so this yields
    ''' "1.1.3".
    ''' </summary>
    Public VERSION As String = My.Application.Info.Version.Major & "." & _
                    My.Application.Info.Version.MajorRevision & "." & _
                    My.Application.Info.Version.MinorRevision

    ''' <summary>
    ''' Field initializers run in declaration order, so VERSION must stay above this line or TITLE
    ''' would be built without the version.
    ''' </summary>
    Public TITLE As String = "Hack-o-Matic " & VERSION

    ''' <summary>
    ''' Both tables hold Nothing until SetupArrays fills them. SetupArrays stores entry c of its
    ''' source string at (c \ 16, c Mod 16).
    ''' </summary>
    Public aPAL(15, 15) As String
    Public aNTSC(15, 15) As String

    Public Const MaxFileSize As Integer = 65536

    Public b_TIA As Boolean = False

    ''' <summary>
    ''' Comma-separated RRGGBB hex entries that SetupArrays reads in order, taking the first 256.
    ''' Each entry must be six hex digits for getRed, getGreen and getBlue to parse it.
    ''' </summary>
    Public Const NTSC As String = "000000,444400,702800,841800,880000,78005C,480078,140084,000088,00187C,002C5C,003C2C,003C00,143800,2C3000,442800,000000,444400,702800,841800,880000,78005C,480078,140084,000088,00187C,002C5C,003C2C,003C00,143800,2C3000,442800,404040,646410,844414,983418,9c2020,8c2074,602090,302098,1c209c,1c3890,1c4c78,1c5c48,205c20,345c1c,4c501c,644818,404040,646410,844414,983418,9c2020,8c2074,602090,302098,1c209c,1c3890,1c4c78,1c5c48,205c20,345c1c,4c501c,644818,6c6c6c,848424,985c28,ac5030,b03c3c,a03c88,783ca4,4c3cac,3840b0,3854a8,386890,387c64,407c40,507c38,687034,846830,6c6c6c,848424,985c28,ac5030,b03c3c,a03c88,783ca4,4c3cac,3840b0,3854a8,386890,387c64,407c40,507c38,687034,846830,909090,a0a034,ac783c,c06848,c05858,b0589c,8c58b8,6858c0,505cc0,5070bc,5084ac,509c80,5c9c5c,6c9850,848c4c,a08444,909090,a0a034,ac783c,c06848,c05858,b0589c,8c58b8,6858c0,505cc0,5070bc,5084ac,509c80,5c9c5c,6c9850,848c4c,a08444,b0b0b0,b8b840,bc8c4c,d0805c,d07070,c070b0,a070cc,7c70d0,6874d0,6888cc,689cc0,68b494,74b474,84b468,9ca864,b89c58,b0b0b0,b8b840,bc8c4c,d0805c,d07070,c070b0,a070cc,7c70d0,6874d0,6888cc,689cc0,68b494,74b474,84b468,9ca864,b89c58,c8c8c8,d0d050,cca05c,e09470,e08888,d084c0,b484dc,9488e0,7c8ce0,7c9cdc,7cb4d4,7cd0ac,8cd08c,9ccc7c,b4c078,d0b46c,c8c8c8,d0d050,cca05c,e09470,e08888,d084c0,b484dc,9488e0,7c8ce0,7c9cdc,7cb4d4,7cd0ac,8cd08c,9ccc7c,b4c078,d0b46c,dcdcdc,e8e85c,dcb468,eca880,eca0a0,dc9cd0,c49cec,a8a0ec,90a4ec,90b4ec,90cce8,90e4c0,a4e4a4,b4e490,ccd488,e8cc7c,dcdcdc,e8e85c,dcb468,eca880,eca0a0,dc9cd0,c49cec,a8a0ec,90a4ec,90b4ec,90cce8,90e4c0,a4e4a4,b4e490,ccd488,e8cc7c,ececec,fcfc68,ecc878,fcbc94,fcb4b4,ecb0e0,d4b0fc,bcb4fc,a4b8fc,a4c8fc,a4e0fc,a4fcd4,b8fcb8,c8fca4,e0ec9c,fce08c,ececec,fcfc68,ecc878,fcbc94,fcb4b4,ecb0e0,d4b0fc,bcb4fc,a4b8fc,a4c8fc,a4e0fc,a4fcd4,b8fcb8,c8fca4,e0ec9c,fce08c"

    ''' <summary>
    ''' Same format as NTSC. The trailing comma makes Split return one empty element after the last
    ''' entry.
    ''' </summary>
    Public Const PAL As String = "000000,000000,805800,445c00,703400,006414,700014,005c5c,70005c,003c70,580070,002070,3c0080,000088,000000,000000,000000,000000,805800,445c00,703400,006414,700014,005c5c,70005c,003c70,580070,002070,3c0080,000088,000000,000000,282828,282828,947020,5c7820,885020,208034,882034,207474,842074,1c5888,6c2088,1c3c88,542094,20209c,282828,282828,282828,282828,947020,5c7820,885020,208034,882034,207474,842074,1c5888,6c2088,1c3c88,542094,20209c,282828,282828,505050,505050,a8843c,74903c,a0683c,3c9850,a03c50,3c8c8c,943c88,3874a0,803ca0,3858a0,6c3ca8,3c3cb0,505050,505050,505050,505050,a8843c,74903c,a0683c,3c9850,a03c50,3c8c8c,943c88,3874a0,803ca0,3858a0,6c3ca8,3c3cb0,505050,505050,747474,747474,bc9c58,8cac58,b48458,58b06c,b4586c,58a4a4,a8589c,508cb4,9458b4,5074b4,8058bc,5858c0,747474,747474,747474,747474,bc9c58,8cac58,b48458,58b06c,b4586c,58a4a4,a8589c,508cb4,9458b4,5074b4,8058bc,5858c0,747474,747474,949494,949494,ccac70,a0c070,c89870,70c484,c87084,70b8b8,b470b0,68a4c8,a470c8,6888c8,9470cc,7070d0,949494,949494,949494,949494,ccac70,a0c070,c89870,70c484,c87084,70b8b8,b470b0,68a4c8,a470c8,6888c8,9470cc,7070d0,949494,949494,b4b4b4,b4b4b4,dcc084,b0d484,dcac84,84d89c,dc849c,84c8c8,c484c0,7cb8dc,b484dc,7ca0dc,a884dc,8484e0,b4b4b4,b4b4b4,b4b4b4,b4b4b4,dcc084,b0d484,dcac84,84d89c,dc849c,84c8c8,c484c0,7cb8dc,b484dc,7ca0dc,a884dc,8484e0,b4b4b4,b4b4b4,d0d0d0,d0d0d0,ecd09c,c4e89c,ecc09c,9ce8b4,ec9cb4,9cdcdc,d09cd0,90ccec,c49cec,90b4ec,b89cec,9c9cec,d0d0d0,d0d0d0,d0d0d0,d0d0d0,ecd09c,c4e89c,ecc09c,9ce8b4,ec9cb4,9cdcdc,d09cd0,90ccec,c49cec,90b4ec,b89cec,9c9cec,d0d0d0,d0d0d0,ececec,ececec,fce0b0,d4fcb0,fcd4b0,b0fcc8,fcb0c8,b0ecec,e0b0e0,a4e0fc,d4b0fc,a4c8fc,c8b0fc,b0b0fc,ececec,ececec,ececec,ececec,fce0b0,d4fcb0,fcd4b0,b0fcc8,fcb0c8,b0ecec,e0b0e0,a4e0fc,d4b0fc,a4c8fc,c8b0fc,b0b0fc,ececec,ececec,"

    ''' <summary>
    ''' Starts at -1, a value no real length can take, so it differs from the size of an empty file.
    ''' </summary>
    Public FileSize As Integer = -1
    Public FileName, FileCRC As String
    ''' <summary>
    ''' An upper bound of MaxFileSize gives one byte more than MaxFileSize.
    ''' </summary>
    Public Bin(MaxFileSize) As Byte
    Public Readme As String
    Public EmuPath As String
    ''' <summary>
    ''' Read once when the module's fields are initialized, so later changes of the current
    ''' directory leave it unchanged.
    ''' </summary>
    Public g_StartDir As String = CurDir()

    Public tvType As String
    ''' <summary>
    ''' The assembly's simple name, without version, culture or key.
    ''' </summary>
    Public CurrentAssembly As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name

End Module
