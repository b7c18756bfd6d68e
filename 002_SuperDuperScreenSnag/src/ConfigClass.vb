' Keeps string settings in a dictionary and stores them as one UTF-8 text of key/value pairs,
' separated by the control characters 1 and 2. The text lives either in a file next to the
' executable ("mobile" mode) or in isolated storage scoped to the user and assembly. The
' constructor loads the settings, and the typed properties read and write single entries through
' GetSetting and ChangeSetting, which lowercase the key. SaveConfig must be called to make changes
' last beyond the session, and the MobileSettings flag decides where it writes.
Imports System
Imports System.IO
Imports System.Text
Imports System.Collections
Imports System.Collections.Specialized
Imports System.IO.IsolatedStorage


Public Class ConfigClass

    ''' <summary>
    ''' The same file name is used both next to the executable and inside isolated storage.
    ''' </summary>
    Friend Const c_ConfigFile As String = "Settings.dat"

    ''' <summary>
    ''' Keys are the lowercased property names, and values are stored as text, so typed properties
    ''' convert on read.
    ''' </summary>
    Private _Data As New StringDictionary
    Private _KeyDelimiter As Char = Chr(1)
    Private _PairDelimiter As Char = Chr(2)
    ''' <summary>
    ''' LoadConfig sets this to True when a settings file exists next to the executable. SaveConfig
    ''' uses it to choose where to write.
    ''' </summary>
    Private _MobileSettings As Boolean = False

#Region " New Config Code "

    Public Property PromptForColoursBeforeRender() As Boolean
        Get
            Dim result As Object
            result = Me.GetSetting("PromptForColoursBeforeRender")
            ' A missing key gives Nothing, so an unset option reads as False.
            If result Is Nothing Then Return False
            Return CBool(result)
        End Get
        Set(ByVal Value As Boolean)
            Me.ChangeSetting("PromptForColoursBeforeRender", Value.ToString)
        End Set
    End Property

    Public Property DefaultSavePath() As String
        Get
            Dim result As Object
            result = Me.GetSetting("DefaultSavePath")
            If result Is Nothing Then Return ""
            Return result.ToString
        End Get
        Set(ByVal Value As String)
            Me.ChangeSetting("DefaultSavePath", Value)
        End Set
    End Property

    Public Property DefaultEmailFilename() As String
        Get
            Dim result As Object
            result = Me.GetSetting("DefaultEmailFilename")
            If result Is Nothing Then Return ""
            Return result.ToString
        End Get
        Set(ByVal Value As String)
            Me.ChangeSetting("DefaultEmailFilename", Value)
        End Set
    End Property

    Public Property RectangleOpacity() As Integer
        Get
            Dim result As Object
            result = Me.GetSetting("RectangleOpacity")
            If IsNothing(result) Then Return 0
            Return CInt(result)
        End Get
        Set(ByVal Value As Integer)
            Me.ChangeSetting("RectangleOpacity", Value.ToString)
        End Set
    End Property

    Public Property TextColour() As String
        Get
            Dim result As Object
            result = Me.GetSetting("TextColour")
            If IsNothing(result) Then Return "White"
            Return result.ToString
        End Get
        Set(ByVal Value As String)
            ' Assigning the text "empty", in any letter case, is ignored, so the stored colour
            ' stays as it was.
            If Value.ToLower <> "empty" Then
                ChangeSetting("TextColour", Value)
            End If
        End Set
    End Property

    Public Property LineColour() As String
        Get
            Dim result As Object
            result = Me.GetSetting("LineColour")
            If IsNothing(result) Then Return "DodgerBlue"
            Return result.ToString
        End Get
        Set(ByVal Value As String)
            If Value.ToLower <> "empty" Then
                ChangeSetting("LineColour", Value)
            End If
        End Set
    End Property

    Public Property TextColorBG() As String
        Get
            Dim result As Object
            result = Me.GetSetting("TextColorBG")
            If IsNothing(result) Then Return "White"
            Return result.ToString
        End Get
        Set(ByVal Value As String)
            If Value.ToLower <> "empty" Then
                Me.ChangeSetting("TextColorBG", Value)
            End If
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Loading in the constructor means the properties return saved values right away, or their
    ''' defaults if nothing was saved.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        '// Load from disk
        Me.LoadConfig()
    End Sub

    Public Sub SaveConfig()

        Try

            Dim path As String = String.Format("{0}\{1}", Application.StartupPath, c_ConfigFile)
            Dim store As IsolatedStorageFile = Nothing
            Dim fs As FileStream

            ' FileMode.Create truncates an existing file, so each save replaces the whole file.
            If _MobileSettings Then
                fs = New FileStream(path, FileMode.Create, FileAccess.Write)
            Else
                store = IsolatedStorageFile.GetStore(IsolatedStorageScope.User Or IsolatedStorageScope.Assembly, Nothing, Nothing)
                fs = New IsolatedStorageFileStream(c_ConfigFile, FileMode.Create, store)
            End If

            Dim data As String = GetDataString()

            ' UTF-8 keeps every character, so the byte count, not the string length, is written.
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(data)
            fs.Write(bytes, 0, bytes.Length)
            fs.Flush()
            fs.Close()
            If store IsNot Nothing Then store.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Config error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' A file next to the executable takes priority over isolated storage. Finding it also switches
    ''' the instance into mobile mode, so later saves go back to that file.
    ''' </summary>
    Public Sub LoadConfig()

        Dim data() As Byte

        ' Any failure here is swallowed, and the settings keep whatever they held before the call.
        Try

            Dim path As String = String.Format("{0}\{1}", Application.StartupPath, c_ConfigFile)
            Dim fs As FileStream = Nothing
            Dim store As IsolatedStorageFile = Nothing

            If File.Exists(path) Then
                fs = New FileStream(path, FileMode.Open, FileAccess.Read)
                _MobileSettings = True
            Else
                store = IsolatedStorageFile.GetStore(IsolatedStorageScope.User Or IsolatedStorageScope.Assembly, Nothing, Nothing)
                ' GetFileNames with the exact name returns one match only when the file exists in
                ' the store.
                If store.GetFileNames(c_ConfigFile).Length = 1 Then
                    fs = New IsolatedStorageFileStream(c_ConfigFile, FileMode.Open, store)
                End If
            End If

            If fs IsNot Nothing Then
                ' ReDim to Length - 1 makes an array of exactly Length bytes. An empty file gives
                ' an empty array, which clears all settings.
                ReDim data(CInt(fs.Length - 1))
                fs.Read(data, 0, CInt(fs.Length))
                fs.Flush()
                fs.Close()
            End If

            If store IsNot Nothing Then
                store.Close()
            End If

            If data IsNot Nothing Then
                Me.SetDataString(Encoding.UTF8.GetString(data))
            End If

        Catch ex As Exception
        End Try

    End Sub

    Public Sub DeleteSetting(ByVal PropertyName As String)
        Try
            ' Removing a key that is not present, or any error during removal, is silently
            ' ignored.
            _Data.Remove(PropertyName)
        Catch
        End Try
    End Sub

#Region " Private Functions "

#Region " Data String Handling "

    ''' <summary>
    ''' Builds the pairs text. For instance, {a=1, b=2} becomes a, char 1, 1, char 2, b, char 1, 2,
    ''' with the trailing char 2 trimmed off.
    ''' </summary>
    Private Function GetDataString() As String
        Dim result As String = ""
        Dim ie As IEnumerator = _Data.Keys.GetEnumerator()
        While ie.MoveNext()
            result &= ie.Current.ToString()
            result &= _KeyDelimiter
            result &= _Data(ie.Current.ToString()).ToString()
            result &= _PairDelimiter
        End While
        Return result.Trim(_PairDelimiter)
    End Function

    ''' <summary>
    ''' Replaces all current settings with those parsed from the text. An empty key, such as the one
    ''' from empty text, is skipped, and for a repeated key only the first value is kept.
    ''' </summary>
    Private Sub SetDataString(ByVal Data As String)
        Dim s() As String
        Dim s2 As String
        _Data.Clear()
        s = Data.Split(_PairDelimiter)
        For Each s2 In s
            Dim a() As String = s2.Split(_KeyDelimiter)
            If a(0).Length > 0 AndAlso Not _Data.ContainsKey(a(0)) Then
                _Data.Add(a(0), a(1))
            End If
        Next
    End Sub

#End Region

#Region " Generic Setting Functions "

    ''' <summary>
    ''' Returns False instead of throwing when the add fails, for example when the key is already
    ''' present.
    ''' </summary>
    Private Function AddSetting(ByVal PropertyName As String, ByVal Value As String) As Boolean
        Try
            _Data.Add(PropertyName.ToLower(), Value)
            Return True
        Catch
            Return False
        End Try
    End Function

    Private Sub ChangeSetting(ByVal PropertyName As String, ByVal Newvalue As String)
        Try
            ' Assigning through the indexer adds the key when it is absent, or overwrites it when
            ' present.
            _Data(PropertyName.ToLower()) = Newvalue
        Catch
        End Try
    End Sub

    Private Function GetSetting(ByVal PropertyName As String) As String
        Try
            ' For a missing key the dictionary returns Nothing, which is what the property getters
            ' check for.
            Return _Data(PropertyName.ToLower)
        Catch
            Return ""
        End Try
    End Function

#End Region

#End Region

    Public Property MobileSettings() As Boolean
        Get
            Return Me._MobileSettings
        End Get
        Set(ByVal value As Boolean)
            Me._MobileSettings = value
            Try
                ' Turning mobile mode off deletes the file next to the executable, so the next
                ' load falls back to isolated storage. Turning it on only sets the flag, and the
                ' next SaveConfig creates the file.
                If Not _MobileSettings Then
                    Dim path As String = String.Format("{0}\{1}", Application.StartupPath, c_ConfigFile)
                    File.Delete(path)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Set
    End Property

End Class
