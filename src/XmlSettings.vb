Imports System.Security.Permissions
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.IO

<Serializable()> _
Public Class XmlSettings
	Implements IXmlSerializable

#Region "Structures and Enums"
	Enum FileListAction
		ShowDetails
		OpenFile
		OpenFileLocation
		OpenWithNotepad
		OpenWithWordpad
	End Enum

	Enum WindowStartPosition
		CenterScreen
		RememberPosition
	End Enum
#End Region

#Region "Class Variables"
	''' <summary>
	''' Gives ApplicationData\CompanyName\ProductName.xml. The parameterless constructor sets the
	''' same value again.
	''' </summary>
	Private _FilePath As String = System.Environment.GetFolderPath( _
		Environment.SpecialFolder.ApplicationData) & IO.Path.DirectorySeparatorChar & _
		System.Windows.Forms.Application.CompanyName & IO.Path.DirectorySeparatorChar & _
		System.Windows.Forms.Application.ProductName & ".xml"
	Private _Changed As Boolean = False

	' Settings items
	Private _WindowSize As System.Drawing.Size
	Private _WindowLocation As System.Drawing.Point
	Private _WindowState As System.Windows.Forms.FormWindowState = Windows.Forms.FormWindowState.Normal
	Private _StartPosition As WindowStartPosition = WindowStartPosition.CenterScreen
	Private _DefaultClickAction As FileListAction = FileListAction.ShowDetails
	Private _IgnoreLargeFiles As Boolean = True
	''' <summary>
	''' 10485760 bytes = 10 * 1024 * 1024, which is 10 MB.
	''' </summary>
	Private _LargeFileSize As Integer = 10485760
	Private _InfoTooltips As Boolean = True
	Private _CheckForUpdates As Boolean = True
	Private _IgnoreFilter As Boolean = True
	Private _IgnoreFilterItems As String = "exe:dll:mp3"
	Private _IgnoreFilterItemsDisabled As String = String.Empty
	Private _AllowFilter As Boolean = False
	Private _AllowFilterItems As String = "cs:vb:xml"
	Private _AllowFilterItemsDisabled As String = String.Empty
	Private _FindText As String = String.Empty
	Private _ReplaceText As String = String.Empty
	Private _MatchCase As Boolean = False
	Private _SelectionOnly As Boolean = False
	Private _PostFilterList As Boolean = False
	Private _AddFolderLocation As String = String.Empty
	Private _AddFolderFilePattern As String = "*.txt"
	Private _AddFolderSubFolders As Boolean = False

#End Region

#Region "Property Accessors"

	Public ReadOnly Property Changed() As Boolean
		Get
			Return _Changed
		End Get
	End Property

	Public Property WindowSize() As System.Drawing.Size
		Get
			Return _WindowSize
		End Get
		Set(ByVal value As System.Drawing.Size)
			_WindowSize = value
			' Any assignment marks the settings as changed, even if the value is the same.
			_Changed = True
		End Set
	End Property

	Public Property WindowLocation() As System.Drawing.Point
		Get
			Return _WindowLocation
		End Get
		Set(ByVal value As System.Drawing.Point)
			_WindowLocation = value
			_Changed = True
		End Set
	End Property

	Public Property WindowState() As System.Windows.Forms.FormWindowState
		Get
			Return _WindowState
		End Get
		Set(ByVal value As System.Windows.Forms.FormWindowState)
			_WindowState = value
			_Changed = True
		End Set
	End Property

	Public Property StartPosition() As WindowStartPosition
		Get
			Return _StartPosition
		End Get
		Set(ByVal value As WindowStartPosition)
			_StartPosition = value
			_Changed = True
		End Set
	End Property

	Public Property DefaultClickAction() As FileListAction
		Get
			Return _DefaultClickAction
		End Get
		Set(ByVal value As FileListAction)
			_DefaultClickAction = value
			_Changed = True
		End Set
	End Property

	Public Property IgnoreLargeFiles() As Boolean
		Get
			Return _IgnoreLargeFiles
		End Get
		Set(ByVal value As Boolean)
			_IgnoreLargeFiles = value
			_Changed = True
		End Set
	End Property

	Public Property LargeFileSize() As Integer
		Get
			Return _LargeFileSize
		End Get
		Set(ByVal value As Integer)
			_LargeFileSize = value
			_Changed = True
		End Set
	End Property

	Public Property InfoTooltips() As Boolean
		Get
			Return _InfoTooltips
		End Get
		Set(ByVal value As Boolean)
			_InfoTooltips = value
			_Changed = True
		End Set
	End Property

	Public Property CheckForUpdates() As Boolean
		Get
			Return _CheckForUpdates
		End Get
		Set(ByVal value As Boolean)
			_CheckForUpdates = value
			_Changed = True
		End Set
	End Property

	Public Property IgnoreFilter() As Boolean
		Get
			Return _IgnoreFilter
		End Get
		Set(ByVal value As Boolean)
			_IgnoreFilter = value
			_Changed = True
		End Set
	End Property

	Public Property IgnoreFilterItems() As String
		Get
			Return _IgnoreFilterItems
		End Get
		Set(ByVal value As String)
			_IgnoreFilterItems = value
			_Changed = True
		End Set
	End Property

	Public Property IgnoreFilterItemsDisabled() As String
		Get
			Return _IgnoreFilterItemsDisabled
		End Get
		Set(ByVal value As String)
			_IgnoreFilterItemsDisabled = value
			_Changed = True
		End Set
	End Property

	Public Property AllowFilter() As Boolean
		Get
			Return _AllowFilter
		End Get
		Set(ByVal value As Boolean)
			_AllowFilter = value
			_Changed = True
		End Set
	End Property

	Public Property AllowFilterItems() As String
		Get
			Return _AllowFilterItems
		End Get
		Set(ByVal value As String)
			_AllowFilterItems = value
			_Changed = True
		End Set
	End Property

	Public Property AllowFilterItemsDisabled() As String
		Get
			Return _AllowFilterItemsDisabled
		End Get
		Set(ByVal value As String)
			_AllowFilterItemsDisabled = value
			_Changed = True
		End Set
	End Property

	Public Property FindText() As String
		Get
			Return _FindText
		End Get
		Set(ByVal value As String)
			_FindText = value
			_Changed = True
		End Set
	End Property

	Public Property ReplaceText() As String
		Get
			Return _ReplaceText
		End Get
		Set(ByVal value As String)
			_ReplaceText = value
			_Changed = True
		End Set
	End Property

	Public Property MatchCase() As Boolean
		Get
			Return _MatchCase
		End Get
		Set(ByVal value As Boolean)
			_MatchCase = value
			_Changed = True
		End Set
	End Property

	Public Property SelectionOnly() As Boolean
		Get
			Return _SelectionOnly
		End Get
		Set(ByVal value As Boolean)
			_SelectionOnly = value
			_Changed = True
		End Set
	End Property

	Public Property PostFilterList() As Boolean
		Get
			Return _PostFilterList
		End Get
		Set(ByVal value As Boolean)
			_PostFilterList = value
			_Changed = True
		End Set
	End Property

	Public Property AddFolderLocation() As String
		Get
			Return _AddFolderLocation
		End Get
		Set(ByVal value As String)
			_AddFolderLocation = value
			_Changed = True
		End Set
	End Property

	Public Property AddFolderFilePattern() As String
		Get
			Return _AddFolderFilePattern
		End Get
		Set(ByVal value As String)
			_AddFolderFilePattern = value
			_Changed = True
		End Set
	End Property

	Public Property AddFolderSubFolders() As Boolean
		Get
			Return _AddFolderSubFolders
		End Get
		Set(ByVal value As Boolean)
			_AddFolderSubFolders = value
			_Changed = True
		End Set
	End Property

#End Region

#Region "ChangedMehtods"
	''' <summary>
	''' Used by Load and Save to clear the flag after the file and the fields match.
	''' </summary>
	Public Sub SetChanged(ByVal bChanged As Boolean)
		_Changed = bChanged
	End Sub
#End Region

#Region "Constructors"

	''' <summary>
	''' Create a new, empty settings set
	''' </summary>
	Public Sub New()
		_FilePath = System.Environment.GetFolderPath( _
			Environment.SpecialFolder.ApplicationData) & IO.Path.DirectorySeparatorChar & _
			System.Windows.Forms.Application.CompanyName & IO.Path.DirectorySeparatorChar & _
			System.Windows.Forms.Application.ProductName & ".xml"
	End Sub

	''' <summary>
	''' Create a new settings set, specifying the file path
	''' </summary>
	''' <param name="strFilePath">The path to save the settings set to</param>
	Public Sub New(ByVal strFilePath As String)
		_FilePath = strFilePath
	End Sub

#End Region

#Region "Static Methods"
	''' <summary>
	''' Seperate a formatted string into a generic list
	''' </summary>
	''' <param name="strToConvert">The formatted string to convert</param>
	''' <returns>A generic list of strings with the converted strings</returns>
	Friend Shared Function SplitToList( _
		ByVal strToConvert As String) As List(Of String)
		Dim listReturn As New List(Of String)

		Dim strA As String
		' Empty pieces are dropped, so an empty string gives an empty list. Duplicates are kept in
		' order. A Nothing argument throws.
		For Each strA In strToConvert.Split( _
			New String() {StringTools.strListDelimiter}, _
			StringSplitOptions.RemoveEmptyEntries)
			listReturn.Add(strA)
		Next

		Return listReturn
	End Function

	''' <summary>
	''' Seperate formatted strings into generic list, ingoring any from lookin that are in lookfor
	''' </summary>
	''' <param name="strLookin">The string to search</param>
	''' <param name="strLookFor">The string to search for strings to ignore</param>
	''' <returns></returns>
	Friend Shared Function GetItemsNotIn( _
		ByVal strLookin As String, ByVal strLookFor As String) As List(Of String)

		Dim listExclude As New List(Of String)
		Dim listReturn As New List(Of String)
		Dim strA As String

		For Each strA In strLookFor.Split( _
			New String() {StringTools.strListDelimiter}, _
			StringSplitOptions.RemoveEmptyEntries)
			listExclude.Add(strA)
		Next

		For Each strA In strLookin.Split( _
			New String() {StringTools.strListDelimiter}, _
			StringSplitOptions.RemoveEmptyEntries)
			' Matching is exact and case-sensitive. Order and duplicates from strLookin are kept.
			If Not listExclude.Contains(strA) Then
				listReturn.Add(strA)
			End If
		Next

		Return listReturn
	End Function
#End Region

#Region "Load and Save"

	''' <summary>
	''' Get the file path currently associated with this xml settings file
	''' </summary>
	''' <returns>The current file path</returns>
	Public Function GetFilePath() As String
		Return _FilePath
	End Function

	''' <summary>
	''' Set the file path associated with this xml settings file
	''' </summary>
	''' <param name="strNewPath">The new file path</param>
	Public Sub SetFilePath(ByVal strNewPath As String)
		_FilePath = strNewPath
		' A new target path counts as a change, so the settings get written to it.
		_Changed = True
	End Sub

	''' <summary>
	''' Save the settings to file
	''' </summary>
	''' <returns>True if successful, false otherwise</returns>
	Public Function Save() As Boolean
		Dim streamOut As IO.StreamWriter = Nothing
		Dim xmlSerial As System.Xml.Serialization.XmlSerializer
		Dim ex As Exception

		Try
			If Not IO.Directory.Exists(IO.Path.GetDirectoryName(IO.Path.GetFullPath(_FilePath))) Then
				' StreamWriter fails if the folder is missing, so it is created first. The full path
				' gives a bare file name its folder, the current one.
				IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(_FilePath)))
			End If
			' False overwrites any existing file.
			streamOut = New IO.StreamWriter(_FilePath, False)
			xmlSerial = New XmlSerializer(Me.GetType)
			xmlSerial.Serialize(streamOut, Me)
			' Reached only after a full write. On failure Changed stays set and the function
			' returns False.
			_Changed = False
			Return True
		Catch ex
			MsgBox("Unable to save settings" & vbCrLf & _
				"Error: " & ex.Message, _
				MsgBoxStyle.Critical)
		Finally
			If (Not IsNothing(streamOut)) Then
				streamOut.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Load the settings set from a given file
	''' </summary>
	''' <param name="Settings">The XmlSettings object to fill</param>
	''' <returns>True if the settings file read was successful, false otherwise</returns>
	Public Shared Function Load(ByRef Settings As XmlSettings) As Boolean
		' A missing file is first created with the current values. If that save fails, the load
		' fails too.
		If (Not System.IO.File.Exists(Settings.GetFilePath())) Then
			If (Not Settings.Save()) Then Return False
		End If

		Dim xmlInput As IO.StreamReader = Nothing
		Dim xmlSerial As XmlSerializer
		Dim ex As Exception

		Try
			Dim strFilePath As String = Settings.GetFilePath()
			xmlInput = New IO.StreamReader(strFilePath)
			xmlSerial = New XmlSerializer(Settings.GetType())
			' XmlSerializer builds a new instance with the parameterless constructor. That is why
			' Settings is ByRef. The caller's variable is replaced, and the new object gets the
			' file path it was loaded from, so later saves go back to that file.
			Settings = CType(xmlSerial.Deserialize(xmlInput), XmlSettings)
			Settings.SetFilePath(strFilePath)
			' Needed because ReadXml assigns through setters that mark every loaded property as
			' changed.
			Settings.SetChanged(False)
			Return True
		Catch ex
			MsgBox("Unable to load settings" & vbCrLf & _
				"Error: " & ex.Message, _
				MsgBoxStyle.Critical)
		Finally
			If (Not IsNothing(xmlInput)) Then
				xmlInput.Close()
			End If
		End Try
	End Function
#End Region

#Region "IXmlSerializable Methods"
	Public Sub ReadXml(ByVal reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
		' An empty document leaves every field at its default. ReadStartElement consumes the root
		' element, so the loop below only sees the setting elements.
		If reader.MoveToContent() = Xml.XmlNodeType.None Then Return
		reader.ReadStartElement()
		Dim strName As String = String.Empty
		Dim strValue As String = String.Empty

		While reader.EOF = False
			If (Not reader.IsStartElement) Then
				reader.Read()
			Else
				Try
					strName = reader.Name
					' This call reads the value and moves past the end tag. The marker ">>1<<" in
					' a stored value becomes a line break on load.
					strValue = reader.ReadElementContentAsString.Replace(">>1<<", vbCrLf)
				Catch ex As Exception
					' An element whose content cannot be read as a string is stepped over, so the
					' rest of the file still loads.
					reader.Read()
					Continue While
				End Try

				' Set the property if it exists
				Try
					' The element name must match a public property name exactly. Unknown names
					' are ignored, and renaming a property drops its stored value.
					Dim propItem As System.Reflection.PropertyInfo = _
						GetType(XmlSettings).GetProperty(strName)
					If (Not IsNothing(propItem)) AndAlso propItem.MemberType = Reflection.MemberTypes.Property Then
						' This goes through the property setter, which sets _Changed. Load clears
						' it again afterwards.
						propItem.SetValue(Me, System.ComponentModel.TypeDescriptor.GetConverter(propItem.PropertyType).ConvertFromString(strValue), Nothing)
					End If
				Catch ex As Exception
					' A bad value for one setting keeps that setting's default, and loading
					' continues.
					MsgBox("Unable to load setting '" & strName & "'" & vbCrLf & _
						ex.Message, MsgBoxStyle.Critical)
				End Try
			End If
		End While

	End Sub

	Public Sub WriteXml(ByVal writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
		Dim propItem As System.Reflection.PropertyInfo
		' Each public instance property with a setter becomes one element named after it. Changed
		' is read-only, so it is never written.
		Dim propArray() As System.Reflection.PropertyInfo = _
			Me.GetType.GetProperties( _
				System.Reflection.BindingFlags.Instance Or _
				System.Reflection.BindingFlags.Public)

		For intI As Integer = 0 To propArray.Length - 1
			propItem = propArray(intI)

			If propItem.MemberType <> Reflection.MemberTypes.Property Then Continue For
			If Not propItem.CanWrite Then Continue For
			' Only Nothing values, in practice unset strings, are skipped. Reading then leaves
			' those settings at their defaults.
			If IsNothing(propItem.GetValue(Me, Nothing)) Then Continue For

			' Values are written as text by the type's converter. Enums are stored by name, so
			' reordering enum members keeps saved files valid but renaming them does not. A line
			' break is written as the marker ">>1<<" that ReadXml turns back into one.
			writer.WriteElementString( _
				propItem.Name, _
				System.ComponentModel.TypeDescriptor.GetConverter(propItem.PropertyType).ConvertToString(propItem.GetValue(Me, Nothing)).Replace(vbCrLf, ">>1<<"))
		Next
	End Sub

	Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
		' IXmlSerializable requires this method, and Nothing is the expected return when no schema
		' is supplied.
		Return Nothing
	End Function
#End Region

End Class
