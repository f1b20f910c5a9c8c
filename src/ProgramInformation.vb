Option Compare Text
Public Class ProgramInformation
#Region "Private Properties"
  Private propAuthor As String = "Jordan Miller, N0XYZ"
  Private propAddress() As String = New String() {"100 Sample Street", "Sampletown, ST  00000-0000"}
  Private propCommonDataPath As String
  Private propCopyright As String
  Private propDataPath As String
  Private propPhone As String = "(555)555-0100"
  ''' <summary>
  ''' Stays empty until InitializePaths fills it in.
  ''' </summary>
  Private propRegistryKey As String = ""
  Private propReleaseDate As String = ""
  Private propWebsite As String = "https://jmiller.example"
#End Region
#Region "Public Properties"
  Public ReadOnly Property Address() As String()
    Get
      ' Returns the stored array itself, so changing its elements changes this instance.
      Return (propAddress)
    End Get
  End Property
  Public ReadOnly Property Author() As String
    Get
      Return (propAuthor)
    End Get
  End Property
  Public ReadOnly Property CommonDataPath() As String
    Get
      Return (propCommonDataPath)
    End Get
  End Property
  Public ReadOnly Property Company As String = My.Application.Info.CompanyName
  Public ReadOnly Property Copyright() As String
    Get
      Return (propCopyright)
    End Get
  End Property
  Public ReadOnly Property DataPath() As String
    Get
      Return (propDataPath)
    End Get
  End Property
  Public ReadOnly Property Description As String = My.Application.Info.Description
  ''' <summary>
  ''' Holds the full path of the executable file, unlike ExecutablePath, which holds only its
  ''' folder.
  ''' </summary>
  Public ReadOnly Property FullName As String = Application.ExecutablePath
  Public ReadOnly Property Name As String = My.Application.Info.AssemblyName
  ''' <summary>
  ''' Reflection runs again on every read. The GUID text comes back lower-cased and wrapped in
  ''' braces.
  ''' </summary>
  Public ReadOnly Property GUID As String
    Get
      Dim info As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
      Dim attribute As System.Runtime.InteropServices.GuidAttribute =
        DirectCast(System.Attribute.GetCustomAttribute(info,
                    GetType(System.Runtime.InteropServices.GuidAttribute)),
                    System.Runtime.InteropServices.GuidAttribute)
      ' Assumes the assembly carries a GuidAttribute; without one, attribute is Nothing and this
      ' throws.
      Return ("{" & attribute.Value.ToLower() & "}")
    End Get
  End Property
  ''' <summary>
  ''' Holds the folder, ending in a backslash, not the executable file.
  ''' </summary>
  Public ReadOnly Property ExecutablePath As String = My.Application.Info.DirectoryPath & "\"
  ''' <summary>
  ''' Setting this after construction does not recompute Version, which is fixed in New.
  ''' </summary>
  Public Property NrDots As Integer = 2
  Public ReadOnly Property Phone() As String
    Get
      Return (propPhone)
    End Get
  End Property
  ''' <summary>
  ''' The Process object is captured once, when the instance is built.
  ''' </summary>
  Public ReadOnly Property Process As Process = Process.GetCurrentProcess()
  Public ReadOnly Property ProductName() As String = My.Application.Info.ProductName
  Public ReadOnly Property RegistryKey() As String
    Get
      Return (propRegistryKey)
    End Get
  End Property
  Public ReadOnly Property ReleaseDate() As String
    Get
      Return (propReleaseDate)
    End Get
  End Property
  Public ReadOnly Property Title As String = My.Application.Info.Title
  Public ReadOnly Property Trademark() As String = My.Application.Info.Trademark

  ''' <summary>
  ''' Set in New, after NrDots takes the N passed to it.
  ''' </summary>
  Public ReadOnly Property Version As String
  Public ReadOnly Property Website() As String
    Get
      Return (propWebsite)
    End Get
  End Property
#End Region
#Region "Initialization functions"
  ''' <summary>
  ''' Auto-property initializers such as Name, Trademark and Process have already run when this body
  ''' starts, so InitializePaths can read them. NrDots is assigned before Version so the version is
  ''' cut to N dots. Optional arguments replace the field defaults only when they are not Nothing.
  ''' Passing an empty string still replaces the default.
  ''' </summary>
  Public Sub New(Optional ByVal N As Integer = 2, Optional ByVal MyAuthor As String = Nothing,
                 Optional ByVal MyAddress() As String = Nothing,
                 Optional ByVal MyPhone As String = Nothing,
                 Optional ByVal MyWebsite As String = Nothing)
    NrDots = N
    Version = GetProgramVersion(NrDots)
    If Not IsNothing(MyAuthor) Then propAuthor = MyAuthor
    If Not IsNothing(MyAddress) Then propAddress = MyAddress
    If Not IsNothing(MyPhone) Then propPhone = MyPhone
    If Not IsNothing(MyWebsite) Then propWebsite = MyWebsite
    InitializePaths()
    InitializeProgramCopyright()
    Return
  End Sub
  Private Sub InitializeProgramCopyright()
    Dim s_Copyright As String = ""
    ' Uses the executable's last-write time as the fallback year and release date.
    Dim dt_Linkdate As Date = FileDateTime(Application.ExecutablePath)
    s_Copyright = My.Application.Info.Copyright
    If s_Copyright = "" Then
      propCopyright = "Copyright " & Format(dt_Linkdate, "yyyy")
    Else
      ' Option Compare Text makes Like case-insensitive, and each # matches one digit.
      If s_Copyright Like "Copyright*####*" Then
        propCopyright = s_Copyright
      Else
        ' Keeps only the four leading digits and drops the rest of the text.
        If s_Copyright Like "####*" Then
          propCopyright = Left(s_Copyright, 4)
        Else
          propCopyright = "Copyright " & Format(dt_Linkdate, "yyyy")
        End If
      End If
    End If
    If s_Copyright Like "*(*)" Then
      Dim LeftParen As Integer = InStrRev(s_Copyright, "(")
      propCopyright = Trim(Left(s_Copyright, LeftParen - 1))
      Dim MyReleaseDate As String = Mid(s_Copyright, LeftParen + 1)
      ' Removes the closing parenthesis that the Like pattern required.
      MyReleaseDate = Left(MyReleaseDate, Len(MyReleaseDate) - 1)
      ' IsDate and CDate follow the current culture; unparsable text falls back to the
      ' executable's last-write time.
      If IsDate(MyReleaseDate) Then
        propReleaseDate = Format(CDate(MyReleaseDate), "MMMM dd, yyyy")
      Else
        propReleaseDate = Format(dt_Linkdate, "MMMM dd, yyyy")
      End If
    End If
  End Sub
  ''' <summary>
  ''' A non-empty Trademark adds a folder level. With an empty Trademark and Name "App", the paths
  ''' end in "\App\" and the key is "Software\App". With Trademark "T", they end in "\T\App\" and
  ''' the key is "Software\T\App". The registry key has no trailing backslash.
  ''' </summary>
  Private Sub InitializePaths()
    If String.IsNullOrEmpty(Me.Trademark) Then
      ' Paths end in a backslash so callers can append file names directly.
      propDataPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & Me.Name & "\"
      propCommonDataPath = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & Me.Name & "\"
      propRegistryKey = "Software\" & Me.Name
    Else
      propDataPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & Me.Trademark & "\" & Me.Name & "\"
      propCommonDataPath = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & Me.Trademark & "\" & Me.Name & "\"
      propRegistryKey = "Software\" & Me.Trademark & "\" & Me.Name
    End If
  End Sub
#End Region
  Function GetProgramVersion(Optional ByVal NrDots As Integer = 2) As String
    Dim tmp As String
    Dim FirstDot, SecondDot, ThirdDot, ForthDot As Integer
    tmp = Application.ProductVersion
    FirstDot = InStr(tmp, ".")
    SecondDot = InStr(FirstDot + 1, tmp, ".")
    ThirdDot = InStr(SecondDot + 1, tmp, ".")
    ForthDot = InStr(ThirdDot + 1, tmp, ".")
    ' When the needed dot position is 0, the whole version string is returned. A value outside 0
    ' to 3 also returns the whole string.
    Select Case NrDots
      Case 0
        If FirstDot = 0 Then
          Return tmp
        Else
          Return Left(tmp, FirstDot - 1)
        End If
      Case 1
        If SecondDot = 0 Then
          Return tmp
        Else
          Return Left(tmp, SecondDot - 1)
        End If
      Case 2
        If ThirdDot = 0 Then
          Return tmp
        Else
          Return Left(tmp, ThirdDot - 1)
        End If
      Case 3
        If ForthDot = 0 Then
          Return tmp
        Else
          Return Left(tmp, ForthDot - 1)
        End If
      Case Else
        Return tmp
    End Select
  End Function
End Class
