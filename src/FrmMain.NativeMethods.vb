' Declares native Windows interop for the main form: bit-flag values for an internet connection
' state, a structure that reads the current visual style's theme file, color scheme and size names
' from uxtheme, and declarations for shell32 icon extraction and the wininet connection-state
' query. CurrentTheme fills three fixed-size buffers, passes them to the native call, then cuts
' each at its first null character.
#Region "Imports"

Imports Microsoft.Win32
Imports System.Runtime.InteropServices

#End Region

Partial Public Class FrmMain
  Inherits System.Windows.Forms.Form

#Region "Structs & Enums"

  ''' <summary>
  ''' Values are distinct powers of two, so several can be set at once and are tested with And.
  ''' </summary>
  Public Enum InetConnState As Integer
    modem = 1
    lan = 2
    proxy = 4
    ras = 16
    offline = 32
    configured = 64
  End Enum

  Public Structure ThemeInfo
    Private Const S_OK As Integer = 0

    Private Declare Unicode Function GetCurrentThemeName Lib "uxtheme.dll" ( _
ByVal pszThemeFileName As String, ByVal dwMaxNameChars As Integer, _
ByVal pszColorBuff As String, ByVal cchMaxColorChars As Integer, _
ByVal pszSizeBuff As String, ByVal cchMaxSizeChars As Integer) As Integer

    Private m_FileName As String
    Public Property FileName() As String
      Get
        Return m_FileName
      End Get
      Set(ByVal Value As String)
        m_FileName = Value
      End Set
    End Property

    Private m_ColorSchemeName As String
    Public Property ColorSchemeName() As String
      Get
        Return m_ColorSchemeName
      End Get
      Set(ByVal Value As String)
        m_ColorSchemeName = Value
      End Set
    End Property

    Private m_SizeName As String
    Public Property SizeName() As String
      Get
        Return m_SizeName
      End Get
      Set(ByVal Value As String)
        m_SizeName = Value
      End Set
    End Property

    Public Overrides Function ToString() As String
      Return "FileName={" & Me.FileName & "} ColorSchemeName={" & _
         Me.ColorSchemeName & "} SizeName={" & Me.SizeName & "}"
    End Function

    Public Shared ReadOnly Property CurrentTheme() As ThemeInfo
      Get
        Dim ti As New ThemeInfo
        ' Each buffer is 256 spaces, matching the 256 character count passed for it to
        ' GetCurrentThemeName.
        ti.FileName = Space(256)
        ti.ColorSchemeName = ti.FileName
        ti.SizeName = ti.FileName
        Dim ret As Integer = GetCurrentThemeName(ti.FileName, 256, _
           ti.ColorSchemeName, 256, ti.SizeName, 256)

        ' Any nonzero result raises a generic Exception and no names are returned.
        If ret = ThemeInfo.S_OK Then
          ti.FileName = NullTrim(ti.FileName)
          ti.ColorSchemeName = NullTrim(ti.ColorSchemeName)
          ti.SizeName = NullTrim(ti.SizeName)
          Return ti
        Else
          Throw New Exception( _
             "An error occured when attempting to get theme info.")
        End If
      End Get
    End Property

    Private Shared Function NullTrim(ByVal Text As String) As String
      ' InStr is 1-based, so for "abc" followed by a null and padding it returns 4 and Left keeps
      ' 3 characters; the text must contain a null character.
      Return Strings.Left(Text, InStr(Text, vbNullChar) - 1)
    End Function
  End Structure

  Private Declare Function ExtractIcon Lib "shell32.dll" ( _
ByVal hInst As IntPtr, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As IntPtr

  Private Declare Function InternetGetConnectedState Lib "wininet.dll" ( _
ByRef lpdwFlags As Long, ByVal dwReserved As Long) As Boolean

#End Region

End Class
