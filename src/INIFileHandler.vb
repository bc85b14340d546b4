' Loads a text settings file of [section] headers and key=value lines into an ordered collection
' of named sections, and writes such a collection back out. ReadFile passes each header to
' Sections.AddSection and each setting line to Sections.AddSetting, which stores it in the section
' added most recently, so call order decides where a setting lands. ToString renders everything in
' insertion order, and WriteINIFile saves that text. Lookups that find nothing return an empty
' Section or "" rather than Nothing.
Imports System
Imports System.Collections.Specialized
Imports System.IO
'Description: Handles reading a typical Entry=value ini file
Public Class INIFileHandler
    ''' <summary>
    ''' ReadFile appends to this collection without clearing it, so reading a second file adds its
    ''' sections after those already held.
    ''' </summary>
    Private m_sections As Sections

    Public Sub New()
        m_sections = New Sections()
    End Sub

    Public Sub New(ByVal strINIFile As String)
        Me.New()
        ' The Boolean from ReadFile is dropped here, so an unreadable file leaves an empty handler
        ' instead of raising an error.
        ReadFile(strINIFile)
    End Sub

    Public Sub Dispose()
        If m_sections IsNot Nothing Then
            m_sections = Nothing
        End If
    End Sub

    Public ReadOnly Property Sections() As Sections
        Get
            Return m_sections
        End Get
    End Property

    ''' <summary>
    ''' Never returns Nothing. An unknown name makes BaseGet return Nothing, and any exception is
    ''' caught; both cases give a Section named "". With duplicate names, the first section added is
    ''' returned.
    ''' </summary>
    Public ReadOnly Property Sections(ByVal name As String) As Section
        Get
            Dim objSection As New Section("")
            Try
                objSection = m_sections.Section(name)
            Catch ex As Exception
            End Try
            If objSection IsNot Nothing Then
                Return objSection
            Else
                Return New Section("")
            End If
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal name As String) As Section
        Get
            Return Sections(name)
        End Get
    End Property

    ''' <summary>
    ''' An index outside 0 to Count - 1 makes BaseGet throw; the exception is caught and the empty
    ''' Section made before the Try is returned.
    ''' </summary>
    Public ReadOnly Property Sections(ByVal index As Integer) As Section
        Get
            Dim objSection As New Section("")
            Try
                objSection = m_sections.Section(index)
            Catch ex As Exception
            End Try
            If objSection IsNot Nothing Then
                Return objSection
            Else
                Return New Section("")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns False on any exception, such as a missing file; sections parsed before the failure
    ''' stay in m_sections.
    ''' </summary>
    Public Function ReadFile(ByVal strINIFile As String) As Boolean
        Dim bRet As Boolean = False
        Try

            Dim objStreamReader As StreamReader = File.OpenText(strINIFile)
            Dim strINIContents As String = objStreamReader.ReadToEnd()

            Dim arylines() As String
            Dim strSectionName As String = ""
            Dim arySetting() As String = Nothing
            Dim strKey As String = ""
            Dim strValue As String = ""

            arylines = Split(strINIContents, vbCrLf)
            strINIContents = Nothing
            objStreamReader.Close()
            objStreamReader = Nothing
            'loop over all the lines read
            Dim intLine As Integer
            ' Lines before the first section header are skipped. The ';' test is made on the
            ' trimmed line and the '[' test on the untrimmed one, so "[General]" gives the name
            ' "General" by dropping its first and last character.
            For intLine = 0 To arylines.Length - 1
                'trim the line
                If arylines(intLine).Trim().Length > 0 AndAlso arylines(intLine).Trim().StartsWith(";") = False Then
                    'blank lines and ones prepended with a ';' are ignored (comments)
                    If arylines(intLine).StartsWith("[") = True Then
                        'found a section
                        strSectionName = arylines(intLine).Substring(1, arylines(intLine).Length - 2)
                        ' A header "[]" adds a section with an empty name, and since
                        ' strSectionName is then empty, setting lines after it are skipped until
                        ' the next header. A lone "[" throws in Substring, so ReadFile returns
                        ' False.
                        m_sections.AddSection(strSectionName)
                    ElseIf strSectionName.Length > 0 Then
                        'found a setting
                        arySetting = Split(arylines(intLine), "=", 2)
                        ' Split is limited to 2 parts, so "a=b=c" gives key "a" and value
                        ' "b=c". A line without '=' has no second part and is skipped.
                        If arySetting.Length < 2 Then Continue For
                        strKey = arySetting(0).Trim()
                        strValue = arySetting(1).Trim()
                        ' Key and value are trimmed, so "Width = 50" becomes Width and 50.
                        ' NameValueCollection merges a repeated key: "k=1" then "k=2" in one
                        ' section leave one key k whose value reads "1,2".
                        m_sections.AddSetting(strKey, strValue)
                    End If
                End If
            Next
            bRet = True
        Catch ex As Exception
            bRet = False
        End Try
        Return bRet
    End Function
    ''' <summary>
    ''' Returns False without creating a file when ToString gives "", as it does with no sections.
    ''' FileMode.Create replaces an existing file.
    ''' </summary>
    Public Function WriteINIFile(ByVal strFileName As String) As Boolean
        Dim bRet As Boolean = False
        Try
            Dim strContents As String = Me.ToString()
            If strContents IsNot Nothing AndAlso strContents.Length > 0 Then
                'check that something was actually written
                Dim fsFile As FileStream = New FileStream(strFileName, FileMode.Create, FileAccess.Write)
                Dim sw As StreamWriter = New StreamWriter(fsFile)
                sw.Write(strContents)
                ' The StreamWriter holds text in its own buffer, which closing the FileStream
                ' alone would not write out, so it is flushed first.
                sw.Flush()
                fsFile.Flush()
                fsFile.Close()
                fsFile = Nothing
                bRet = True
            Else
                bRet = False
            End If
        Catch ex As Exception
            bRet = False
        End Try
        Return bRet
    End Function

    ''' <summary>
    ''' Each section becomes "[name]", one key=value line per key, and a blank line. The final Trim
    ''' drops the trailing CR+LF pairs, so a single section General holding a=1 gives "[General]",
    ''' CR+LF, "a=1".
    ''' </summary>
    Overrides Function ToString() As String
        Dim strRet As String = ""
        Try
            Dim strWork As String = ""
            Dim intSection As Integer
            For intSection = 0 To m_sections.Count - 1
                'each section
                strWork += "[" + m_sections(intSection).Name + "]" + vbCrLf
                Dim intSetting As Integer
                Dim strValue As String
                Dim strKey As String
                For intSetting = 0 To m_sections(intSection).Settings.Count - 1
                    'write each setting under this section
                    strValue = m_sections(intSection).Settings(intSetting)
                    strKey = m_sections(intSection).Keys(intSetting)
                    strWork += strKey + "=" + strValue + vbCrLf
                Next
                strWork += vbCrLf
            Next

            strRet = strWork.Trim()
        Catch ex As Exception
            strRet = ""
        End Try
        Return strRet
    End Function
End Class

'Description: Class to hold a list of Sections
Public Class Sections
    Inherits System.Collections.Specialized.NameObjectCollectionBase
    ''' <summary>
    ''' AddSetting writes into the last section added, so AddSection must come before the first
    ''' AddSetting; otherwise this field is Nothing and the call fails.
    ''' </summary>
    Private m_section As Section

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub AddSection(ByVal name As String)
        m_section = New Section(name)
        ' BaseAdd accepts a name already present, so a repeated header adds a second section that
        ' receives the following settings, while lookup by name still finds the first. Names are
        ' compared without regard to case.
        Me.BaseAdd(name, m_section)
    End Sub

    Public Sub AddSetting(ByVal name As String, ByVal value As String)
        m_section.AddSetting(name, value)
    End Sub

    Default Public ReadOnly Property Section(ByVal name As String) As Section
        Get
            Return CType(Me.BaseGet(name), Section)
        End Get
    End Property

    Default Public ReadOnly Property Section(ByVal index As Integer) As Section
        Get
            Return CType(Me.BaseGet(index), Section)
        End Get
    End Property
End Class

'Description: Class to hold a section of settings
Public Class Section
    Private m_colSettings As New NameValueCollection
    Private m_strSectionName As String = ""

    Friend Sub New(ByVal name As String)
        m_strSectionName = name
    End Sub

    Friend Sub dispose()
        If m_colSettings IsNot Nothing Then
            m_colSettings = Nothing
        End If
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return m_strSectionName
        End Get
    End Property

    Friend Sub AddSetting(ByVal name As String, ByVal value As String)
        m_colSettings.Add(name, value)
    End Sub

    Public ReadOnly Property Settings() As NameValueCollection
        Get
            Return m_colSettings
        End Get
    End Property

    ''' <summary>
    ''' Item returns Nothing for a missing key, which becomes "", so a missing key and an empty
    ''' value such as "LookUp=" read the same.
    ''' </summary>
    Public ReadOnly Property Settings(ByVal name As String) As String
        Get
            Dim strRet As String = ""
            Try
                strRet = m_colSettings.Item(name)
            Catch ex As Exception
                strRet = ""
            End Try
            If strRet IsNot Nothing Then
                Return strRet
            Else
                Return ""
            End If
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal name As String) As String
        Get
            Return Settings(name)
        End Get
    End Property

    Public ReadOnly Property Settings(ByVal index As Integer) As String
        Get
            Dim strRet As String = ""
            Try
                strRet = m_colSettings.Item(index)
            Catch ex As Exception
                strRet = ""
            End Try
            If strRet IsNot Nothing Then
                Return strRet
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property Keys(ByVal index As Integer) As String
        Get
            Dim strRet As String = ""
            Try
                strRet = m_colSettings.GetKey(index)
            Catch ex As Exception
                strRet = ""
            End Try
            If strRet IsNot Nothing Then
                Return strRet
            Else
                Return ""
            End If
        End Get
    End Property

End Class
