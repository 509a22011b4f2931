''' <summary>
''' Reads descriptive metadata from a Windows Media file through the WMF SDK wrapper and returns it
''' as a MusicFileInfo. GetAttributes creates a metadata editor, opens the file, and asks for a
''' fixed list of file-level attributes by name through GetAttributeByName. It keeps a value only
''' when the reported data type matches the expected one. String values are decoded by
''' BytesToString. GetAttributeByName makes two SDK calls per attribute: the first learns the size
''' and the second fills a buffer of that size. If the editor cannot be created or the file cannot
''' be opened, nothing is read and an unfilled MusicFileInfo is returned.
''' </summary>
Public Module WMF

    ''' <summary>
    ''' Any attribute that is missing or has an unexpected type leaves its property at the default,
    ''' which is Nothing for strings and zero for numbers, so callers get a partly filled object
    ''' rather than an exception.
    ''' </summary>
    Public Function GetAttributes(ByVal filename As String) As MusicFileInfo

        Dim m As New MusicFileInfo

        Dim piWMMetadataEditor As WMFSDKWrapper.IWMMetadataEditor
        Dim piWMHeaderInfo3 As WMFSDKWrapper.IWMHeaderInfo3

        ' A result of 0 means S_OK; any other value skips all reading and leads straight to the
        ' return.
        Dim hr As UInt32 = WMFSDKWrapper.WMFSDKFunctions.WMCreateEditor(piWMMetadataEditor)
        ' The single pType variable is passed ByRef to every lookup, so each type check reads
        ' whatever the most recent GetAttributeByName call left in it.
        Dim pType As WMFSDKWrapper.WMT_ATTR_DATATYPE = Nothing
        If hr = 0 Then

            hr = piWMMetadataEditor.Open(filename)

            If hr = 0 Then
                Try
                    ' Assigning the editor to the header-info interface casts the same COM object,
                    ' so the attribute reads see the file opened just above.
                    piWMHeaderInfo3 = piWMMetadataEditor
                    Dim lpAttrValue() As Byte

                    ' Read bitrate
                    lpAttrValue = GetAttributeByName(piWMHeaderInfo3, "bitrate", pType)

                    ' Assume bitrate is DWORD.
                    If pType = WMFSDKWrapper.WMT_ATTR_DATATYPE.WMT_TYPE_DWORD Then
                        ' BitConverter reads the first four bytes as an unsigned value, and the
                        ' Long property holds every UInt32 without loss.
                        m.Bitrate = BitConverter.ToUInt32(lpAttrValue, 0)
                    End If


                    lpAttrValue = GetAttributeByName(piWMHeaderInfo3, "WM/AlbumTitle", pType)

                    If pType = WMFSDKWrapper.WMT_ATTR_DATATYPE.WMT_TYPE_STRING Then
                        m.AlbumTitle = BytesToString(lpAttrValue)
                    End If
                    lpAttrValue = GetAttributeByName(piWMHeaderInfo3, "WM/Genre", pType)

                    If pType = WMFSDKWrapper.WMT_ATTR_DATATYPE.WMT_TYPE_STRING Then
                        m.Genre = BytesToString(lpAttrValue)
                    End If
                    lpAttrValue = GetAttributeByName(piWMHeaderInfo3, "Author", pType)
                    If pType = WMFSDKWrapper.WMT_ATTR_DATATYPE.WMT_TYPE_STRING Then
                        m.Authors = BytesToString(lpAttrValue)
                    End If
                    lpAttrValue = GetAttributeByName(piWMHeaderInfo3, "WM/Track", pType)

                    If pType = WMFSDKWrapper.WMT_ATTR_DATATYPE.WMT_TYPE_STRING Then
                        ' Val reads the leading number, so a track such as "3/12" gives 3, and a
                        ' missing track or year, which leaves the type of the lookup before it, gives 0.
                        m.Track = Val(BytesToString(lpAttrValue))
                    End If

                    lpAttrValue = GetAttributeByName(piWMHeaderInfo3, "Title", pType)

                    If pType = WMFSDKWrapper.WMT_ATTR_DATATYPE.WMT_TYPE_STRING Then
                        m.Title = BytesToString(lpAttrValue)
                    End If
                    lpAttrValue = GetAttributeByName(piWMHeaderInfo3, "Description", pType)

                    If pType = WMFSDKWrapper.WMT_ATTR_DATATYPE.WMT_TYPE_STRING Then
                        m.Description = BytesToString(lpAttrValue)
                    End If
                    lpAttrValue = GetAttributeByName(piWMHeaderInfo3, "WM/Year", pType)

                    If pType = WMFSDKWrapper.WMT_ATTR_DATATYPE.WMT_TYPE_STRING Then
                        m.Year = Val(BytesToString(lpAttrValue))
                    End If

                    lpAttrValue = GetAttributeByName(piWMHeaderInfo3, "WM/Composer", pType)

                    If pType = WMFSDKWrapper.WMT_ATTR_DATATYPE.WMT_TYPE_STRING Then
                        m.Composers = BytesToString(lpAttrValue)
                    End If
                    lpAttrValue = GetAttributeByName(piWMHeaderInfo3, "Duration", pType)

                    If pType = WMFSDKWrapper.WMT_ATTR_DATATYPE.WMT_TYPE_QWORD Then
                        ' The 64-bit value is stored as read, with no scaling; the Decimal
                        ' property can hold any UInt64.
                        m.Duration = BitConverter.ToUInt64(lpAttrValue, 0)
                    End If


                    lpAttrValue = GetAttributeByName(piWMHeaderInfo3, "WM/MCDI", pType)
                    If pType = WMFSDKWrapper.WMT_ATTR_DATATYPE.WMT_TYPE_BINARY Then
                        ' BitConverter.ToString renders the binary value as hyphen-separated hex
                        ' pairs, for example bytes 1 and 171 become "01-AB".
                        m.TOC = BitConverter.ToString(lpAttrValue, 0)
                    End If

                Finally
                    ' Closing the editor lets go of the file, also when a read fails.
                    piWMMetadataEditor.Close()
                End Try
            End If
        End If


        ' This is reached on every path, including when the editor or file could not be opened.
        Return m
    End Function

    ' String attributes are stored as null-terminated UTF-16 text.
    Private Function BytesToString(ByVal value() As Byte) As String
        ' A failed lookup returns Nothing, so the caller gets an empty string here instead of an
        ' exception.
        If value Is Nothing Then Return ""
        ' An odd length loses its last byte to keep whole UTF-16 units, and TrimEnd strips the
        ' terminator. Example: 7 bytes decode as 6, three characters.
        Return Text.Encoding.Unicode.GetString(value, 0, value.Length - (value.Length Mod 2)).TrimEnd(ChrW(0))
    End Function

    Public Function GetAttributeByName(ByVal headerInfo As WMFSDKWrapper.IWMHeaderInfo3, ByVal name As String, ByRef pType As WMFSDKWrapper.WMT_ATTR_DATATYPE) As Byte()
        Dim hr As UInt32
        Dim cValue As Integer
        Dim pwStreamNum As UShort = 0 ' Specify a stream number (value 0 specifies a file-level attribute).
        Dim pnValueLen As UShort

        ' Passing Nothing as the buffer makes this first call report only the data type and the
        ' value's length in bytes.
        hr = headerInfo.GetAttributeByName(pwStreamNum, name, pType, Nothing, pnValueLen)
        If hr = 0 Then

            ' A length of zero makes the upper bound -1, which VB accepts as an empty array.
            cValue = pnValueLen

            ' VB array bounds are inclusive, so the upper bound cValue - 1 holds exactly cValue bytes.
            Dim pValue(cValue - 1) As Byte
            ' The second call fills pValue, with pnValueLen giving the buffer size that the first
            ' call reported.
            hr = headerInfo.GetAttributeByName(pwStreamNum, name, pType, pValue, pnValueLen)
            If hr = 0 Then
                Return pValue
            End If
        End If
        ' Nothing is returned when either SDK call fails.
        Return Nothing
    End Function

End Module

''' <summary>
''' Holds the values that GetAttributes fills in; each property only wraps its private field and
''' does no validation.
''' </summary>
Public Class MusicFileInfo
    Private m_Bitrate As Long
    Private m_AlbumTitle As String
    Private m_Authors As String
    Private m_Genre As String
    ''' <summary>
    ''' Track and Year come from Val, which yields a Double, and the implicit conversion to Integer
    ''' rounds to even: "2.5" becomes 2.
    ''' </summary>
    Private m_Track As Integer
    Private m_Title As String
    Private m_Description As String
    Private m_TOC As String
    Private m_Composers As String
    ''' <summary>
    ''' Decimal covers the whole UInt64 range, so the QWORD duration fits without overflow.
    ''' </summary>
    Private m_Duration As Decimal
    Private m_Year As Integer

    Public Property Authors() As String
        Get
            Return m_Authors
        End Get
        Set(ByVal Value As String)
            m_Authors = Value
        End Set
    End Property

    Public Property Genre() As String
        Get
            Return m_Genre
        End Get
        Set(ByVal Value As String)
            m_Genre = Value
        End Set
    End Property

    Public Property Track() As Integer
        Get
            Return m_Track
        End Get
        Set(ByVal Value As Integer)
            m_Track = Value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return m_Title
        End Get
        Set(ByVal Value As String)
            m_Title = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property

    Public Property TOC() As String
        Get
            Return m_TOC
        End Get
        Set(ByVal Value As String)
            m_TOC = Value
        End Set
    End Property

    Public Property Composers() As String
        Get
            Return m_Composers
        End Get
        Set(ByVal Value As String)
            m_Composers = Value
        End Set
    End Property

    Public Property Duration() As Decimal
        Get
            Return m_Duration
        End Get
        Set(ByVal Value As Decimal)
            m_Duration = Value
        End Set
    End Property

    Public Property Year() As Integer
        Get
            Return m_Year
        End Get
        Set(ByVal Value As Integer)
            m_Year = Value
        End Set
    End Property

    Public Property Bitrate() As Long
        Get
            Return m_Bitrate
        End Get
        Set(ByVal Value As Long)
            m_Bitrate = Value
        End Set
    End Property

    Public Property AlbumTitle() As String
        Get
            Return m_AlbumTitle
        End Get
        Set(ByVal Value As String)
            m_AlbumTitle = Value
        End Set
    End Property
End Class
