''' <summary>
''' Holds shared constants and helpers: file-dialog filters and extensions, quote escaping for
''' DataTable filter expressions, DBNull-to-text conversion, and folder lookups that fall back to
''' the application folder or fixed device paths.
''' </summary>
Module Commun

    Public Const CLIPBOARD_FIELD_SEP As String = Chr(9)
    ''' <summary>
    ''' File-dialog filter format: a description, a bar, then semicolon-separated patterns.
    ''' </summary>
    Public Const FILTER_IMAGES As String = "Images files|*.jpg;*.jpeg;*.gif;*.ico;*.png;*.bmp"
    Public Const FILTER_ALL As String = "All files (*.*)|*.*"
    Public Const APP_NAME As String = "CHome Configurator"
    Public Const XML_EXT As String = ".chome.xml"

    Public Const LNK_EXT As String = ".lnk"
    Public Const URL_EXT As String = ".url"



    ''' <summary>
    ''' Doubles each single quote so a value can sit inside quotes in a DataTable.Select filter:
    ''' Joe's becomes Joe''s.
    ''' </summary>
    Public Function DbStringFormat(ByVal aString As String) As String
        Return Replace(aString, "'", "''")
    End Function

    ''' <summary>
    ''' DBNull gives an empty string, and any other value gives its ToString text.
    ''' </summary>
    Public Function DbCheckNullString(ByVal value As Object) As String
        If IsDBNull(value) Then
            Return ""
        Else
            Return value.ToString
        End If
    End Function

    Public Function AppFolder() As String
        Return IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    End Function

    Public Function MyDocumentsFolder() As String

        Return System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)

    End Function


    ''' <summary>
    ''' Returns the Helpers subfolder of the application folder when it exists, otherwise the
    ''' application folder itself. PicturesFolder works the same way.
    ''' </summary>
    Public Function HelpersFolder() As String
        Dim result As String
        result = IO.Path.Combine(AppFolder(), "Helpers")
        If Not IO.Directory.Exists(result) Then
            result = AppFolder()
        End If
        Return result
    End Function

    Public Function PicturesFolder() As String
        Dim result As String
        result = IO.Path.Combine(AppFolder(), "Pictures")
        If Not IO.Directory.Exists(result) Then
            result = AppFolder()
        End If
        Return result
    End Function


    Public Function StartMenuFolder() As String
        Dim result As String
        result = System.Environment.GetFolderPath(System.Environment.SpecialFolder.StartMenu)
        ' Where the platform names no Start Menu folder, the phone's own is used.
        If result.Length = 0 Then result = "\Windows\Start Menu"
        Return result
    End Function

    Public Function FavoritesFolder() As String

        Return "\Windows\Favorites"

    End Function
End Module
