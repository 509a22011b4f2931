' A stand-in for WMFSDKWrapper, the wrapper of the Windows Media Format SDK, which needs Windows.
' It holds only the members that WMF.vb calls, and reads the attributes of a WMA file's ASF header
' through TagLibSharp the way the SDK gives them; it edits nothing.
Namespace WMFSDKWrapper

    Public Enum WMT_ATTR_DATATYPE
        WMT_TYPE_DWORD = 0
        WMT_TYPE_STRING = 1
        WMT_TYPE_BINARY = 2
        WMT_TYPE_BOOL = 3
        WMT_TYPE_QWORD = 4
        WMT_TYPE_WORD = 5
        WMT_TYPE_GUID = 6
    End Enum

    Public Interface IWMMetadataEditor
        Function Open(ByVal pwszFilename As String) As UInteger
        Function Close() As UInteger
    End Interface

    Public Interface IWMHeaderInfo3
        ''' <summary>
        ''' With no buffer, gives the value's length in bytes; with one, also fills it. Strings
        ''' are null-terminated UTF-16, numbers little-endian.
        ''' </summary>
        Function GetAttributeByName(ByVal wStreamNum As UShort, ByVal pszName As String, ByRef pType As WMT_ATTR_DATATYPE, ByVal pValue() As Byte, ByRef pcbLength As UShort) As UInteger
    End Interface

    Public Class WMFSDKFunctions
        Public Shared Function WMCreateEditor(ByRef ppMetadataEditor As IWMMetadataEditor) As UInteger
            ppMetadataEditor = New MetadataEditor
            Return 0
        End Function
    End Class

    Friend Class MetadataEditor
        Implements IWMMetadataEditor, IWMHeaderInfo3

        ' Failure HRESULTs, with the high bit set as the SDK gives them: the Win32 "file not found"
        ' and the SDK's "attribute not found".
        Private Const E_FILE_NOT_FOUND As UInteger = &H80070002UI
        Private Const ASF_E_NOTFOUND As UInteger = &HC00D07F0UI

        ' The SDK's type of each TagLib.Asf.DataType, in that enumeration's order.
        Private Shared ReadOnly DataTypes() As WMT_ATTR_DATATYPE = {WMT_ATTR_DATATYPE.WMT_TYPE_STRING,
            WMT_ATTR_DATATYPE.WMT_TYPE_BINARY, WMT_ATTR_DATATYPE.WMT_TYPE_BOOL, WMT_ATTR_DATATYPE.WMT_TYPE_DWORD,
            WMT_ATTR_DATATYPE.WMT_TYPE_QWORD, WMT_ATTR_DATATYPE.WMT_TYPE_WORD, WMT_ATTR_DATATYPE.WMT_TYPE_GUID}

        Private m_File As TagLib.File

        Public Function Open(ByVal pwszFilename As String) As UInteger Implements IWMMetadataEditor.Open
            If Not IO.File.Exists(pwszFilename) Then Return E_FILE_NOT_FOUND
            m_File = TagLib.File.Create(pwszFilename)
            Return 0
        End Function

        Public Function Close() As UInteger Implements IWMMetadataEditor.Close
            m_File.Dispose()
            m_File = Nothing
            Return 0
        End Function

        Public Function GetAttributeByName(ByVal wStreamNum As UShort, ByVal pszName As String, ByRef pType As WMT_ATTR_DATATYPE, ByVal pValue() As Byte, ByRef pcbLength As UShort) As UInteger Implements IWMHeaderInfo3.GetAttributeByName
            Dim type As WMT_ATTR_DATATYPE
            Dim value() As Byte = Find(pszName, type)
            If value Is Nothing Then Return ASF_E_NOTFOUND
            pType = type
            pcbLength = CUShort(value.Length)
            If pValue IsNot Nothing Then Array.Copy(value, pValue, Math.Min(value.Length, pValue.Length))
            Return 0
        End Function

        ''' <summary>
        ''' The bytes and type of the named attribute, or Nothing where the file lacks it: bitrate and
        ''' Duration from the file's properties, Title, Author and Description from the content
        ''' description where it holds them, every other name from the extended content descriptors.
        ''' </summary>
        Private Function Find(ByVal name As String, ByRef type As WMT_ATTR_DATATYPE) As Byte()
            Dim tag As TagLib.Asf.Tag = DirectCast(m_File.GetTag(TagLib.TagTypes.Asf), TagLib.Asf.Tag)
            Select Case name
                Case "bitrate"
                    type = WMT_ATTR_DATATYPE.WMT_TYPE_DWORD
                    Return BitConverter.GetBytes(CUInt(m_File.Properties.AudioBitrate * 1000))
                Case "Duration"
                    type = WMT_ATTR_DATATYPE.WMT_TYPE_QWORD
                    Return BitConverter.GetBytes(CULng(m_File.Properties.Duration.Ticks))
                Case "Title"
                    If tag.ContentDescriptionObject.Title <> "" Then Return StringBytes(tag.ContentDescriptionObject.Title, type)
                Case "Author"
                    If tag.ContentDescriptionObject.Author <> "" Then Return StringBytes(tag.ContentDescriptionObject.Author, type)
                Case "Description"
                    If tag.ContentDescriptionObject.Description <> "" Then Return StringBytes(tag.ContentDescriptionObject.Description, type)
            End Select
            For Each d As TagLib.Asf.ContentDescriptor In tag.GetDescriptors(name)
                type = DataTypes(d.Type)
                Select Case d.Type
                    Case TagLib.Asf.DataType.Unicode
                        Return StringBytes(d.ToString, type)
                    Case TagLib.Asf.DataType.Bool
                        Return BitConverter.GetBytes(If(d.ToBool, 1UI, 0UI))
                    Case TagLib.Asf.DataType.DWord
                        Return BitConverter.GetBytes(d.ToDWord)
                    Case TagLib.Asf.DataType.QWord
                        Return BitConverter.GetBytes(d.ToQWord)
                    Case TagLib.Asf.DataType.Word
                        Return BitConverter.GetBytes(d.ToWord)
                    Case Else
                        Return d.ToByteVector.Data
                End Select
            Next
            Return Nothing
        End Function

        Private Shared Function StringBytes(ByVal text As String, ByRef type As WMT_ATTR_DATATYPE) As Byte()
            type = WMT_ATTR_DATATYPE.WMT_TYPE_STRING
            Return System.Text.Encoding.Unicode.GetBytes(text & ChrW(0))
        End Function
    End Class

End Namespace
