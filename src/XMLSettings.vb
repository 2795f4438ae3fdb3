Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml
Imports System.Globalization

''' <summary>
''' Settings kept in one XML file that lasts between runs, grouped by application name and
''' section. With perUserFile the file lives in the user's application data folder; otherwise it
''' sits beside the executable. Every SaveSetting writes the file at once.
''' </summary>
Public Class XMLSettings

    Private Const SETTINGS_FILE_NAME As String = "BusinessCardSettings.xml"

    Private _fileName As String
    Private _document As New XmlDocument

    Public Sub New(ByVal perUserFile As Boolean)
        MyBase.New()

        Dim folder As String
        If perUserFile Then
            folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BusinessCardVersion3")
        Else
            folder = Application.StartupPath
        End If
        _fileName = Path.Combine(folder, SETTINGS_FILE_NAME)

        If File.Exists(_fileName) Then
            _document.Load(_fileName)
        Else
            _document.AppendChild(_document.CreateElement("settings"))
        End If
    End Sub

    ''' <summary>
    ''' Returns the stored value in the type of defaultValue, or defaultValue when none is stored.
    ''' </summary>
    Public Function GetSetting(ByVal appName As String, ByVal section As String, ByVal key As String, ByVal defaultValue As Object) As Object
        Dim setting As XmlElement = FindSetting(appName, section, key, False)

        If setting Is Nothing Then
            Return defaultValue
        End If

        Return Convert.ChangeType(setting.GetAttribute("value"), defaultValue.GetType(), CultureInfo.InvariantCulture)
    End Function

    Public Sub SaveSetting(ByVal appName As String, ByVal section As String, ByVal key As String, ByVal value As Object)
        FindSetting(appName, section, key, True).SetAttribute("value", Convert.ToString(value, CultureInfo.InvariantCulture))

        Directory.CreateDirectory(Path.GetDirectoryName(_fileName))
        _document.Save(_fileName)
    End Sub

    ''' <summary>
    ''' Walks settings/application/section/setting by their name attributes, adding the missing
    ''' elements when create is True.
    ''' </summary>
    Private Function FindSetting(ByVal appName As String, ByVal section As String, ByVal key As String, ByVal create As Boolean) As XmlElement
        Dim element As XmlElement = _document.DocumentElement
        Dim level As Integer
        Dim levelNames() As String = {"application", "section", "setting"}
        Dim names() As String = {appName, section, key}

        For level = 0 To 2
            Dim child As XmlElement = Nothing
            For Each candidate As XmlNode In element.ChildNodes
                If candidate.Name = levelNames(level) AndAlso CType(candidate, XmlElement).GetAttribute("name") = names(level) Then
                    child = candidate
                    Exit For
                End If
            Next

            If child Is Nothing Then
                If Not create Then
                    Return Nothing
                End If
                child = _document.CreateElement(levelNames(level))
                child.SetAttribute("name", names(level))
                element.AppendChild(child)
            End If
            element = child
        Next

        Return element
    End Function

End Class
