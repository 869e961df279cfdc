' Describes a program to launch by its title, file, window mode, feed and background flag, and
' saves or restores it as one pipe-delimited line. ToString and LoadFromString use the same
' five-field order, so a line written by one can be read by the other as long as no field contains
' the pipe character.
Option Compare Text
Option Strict On
Option Explicit On
Option Infer Off

Public Class clsProcess

  Private Delimiter As String = "|"
  Friend ErrorMessage As String
  Friend MyProcess As System.Diagnostics.Process
  Public Enum WindowMode
    Maximized = 1
    WindowedWithBorder
    WindowedNoBorder
  End Enum

  Private InternalTitle As String
  Property Title() As String
    Get
      Return InternalTitle
    End Get
    Set(ByVal value As String)
      InternalTitle = value
    End Set
  End Property
  Private InternalFileName As String
  Property FileName() As String
    Get
      Return InternalFileName
    End Get
    Set(ByVal value As String)
      InternalFileName = value
    End Set
  End Property
  Private InternalRunWindowMode As WindowMode
  Property RunWindowMode() As WindowMode
    Get
      Return InternalRunWindowMode
    End Get
    Set(ByVal value As WindowMode)
      InternalRunWindowMode = value
    End Set
  End Property
  Private InternalFeed As String
  Property Feed() As String
    Get
      Return InternalFeed
    End Get
    Set(ByVal value As String)
      InternalFeed = value
    End Set
  End Property
  Private InternalIsBackground As Boolean
  Property IsBackground() As Boolean
    Get
      Return InternalIsBackground
    End Get
    Set(ByVal value As Boolean)
      InternalIsBackground = value
    End Set
  End Property

  Overrides Function ToString() As String
    ' The window mode is written as its number, e.g. "Clip|run.exe|2|Feed1|False" for
    ' WindowedWithBorder.
    Return InternalTitle & Delimiter & InternalFileName & Delimiter & (CType(InternalRunWindowMode, Integer)).ToString & Delimiter & InternalFeed & Delimiter & InternalIsBackground.ToString
  End Function
  Friend Function LoadFromString(ByVal PassedString As String) As Boolean
    Try

      Dim Temp() As String
      Temp = Split(PassedString, Delimiter)
      InternalTitle = Temp(0)
      InternalFileName = Temp(1)
      ' CType does not check the number against the enum, so a value such as 0 loads without
      ' error.
      InternalRunWindowMode = CType(CInt(Temp(2)), WindowMode)
      InternalFeed = Temp(3)
      ' Option Compare Text makes this test case-insensitive, and any other text counts as False.
      InternalIsBackground = (Temp(4) = "True")
      Return True
    Catch ex As Exception
      ErrorMessage = ex.Message
      Return False
    End Try
  End Function
End Class
