Imports System.Reflection

''' <summary>
''' Calls the forms' own handlers and the controls' protected On... methods, as the program's events do.
''' </summary>
Friend Module Helpers

    Friend Function CallHidden(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Dim t As Type = Target.GetType
        While t IsNot Nothing
            Dim m As MethodInfo = t.GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly, Nothing, Type.GetTypeArray(Args), Nothing)
            If m IsNot Nothing Then Return m.Invoke(Target, Args)
            t = t.BaseType
        End While
        Throw New MissingMethodException(Target.GetType.Name, Name)
    End Function

    Friend Function Solid(ByVal c As Color, Optional ByVal Width As Integer = 32, Optional ByVal Height As Integer = 32) As Bitmap
        Dim bmp As New Bitmap(Width, Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(c)
        End Using
        Return bmp
    End Function

    Friend Function NewTempFolder() As String
        Dim sPath As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
        Directory.CreateDirectory(sPath)
        Return sPath
    End Function

    ''' <summary>What the code writes to standard output, where the mail stand-in shows its drafts.</summary>
    Friend Function ConsoleOutput(ByVal Work As Action) As String
        Dim oOld As TextWriter = Console.Out
        Dim oOut As New StringWriter
        Console.SetOut(oOut)
        Try
            Work()
        Finally
            Console.SetOut(oOld)
        End Try
        Return oOut.ToString
    End Function

End Module

''' <summary>
''' Answers the modal dialogs that open while the code under test runs, one answer each in turn, so no test
''' waits on a dialog.
''' </summary>
Friend Class DialogAnswer
    Implements IDisposable

    Private WithEvents tmrPoll As New Timer With {.Interval = 250}
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Answered As New List(Of Form)
    Private oShowing As Form
    Private oSeen As Form
    Public ReadOnly Captions As New List(Of String)

    Public Sub New(ByVal ParamArray Answers() As Action(Of Form))
        For Each a As Action(Of Form) In Answers
            Me.Answers.Enqueue(a)
        Next
        tmrPoll.Start()
    End Sub

    Private Sub tmrPoll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrPoll.Tick
        If oShowing IsNot Nothing Then
            ' A dialog still showing after its answer got it too early, so it gets it again.
            If oShowing.Visible Then
                Answers.Peek()(oShowing)
                Return
            End If
            Answers.Dequeue()
            oShowing = Nothing
        End If
        If Answers.Count = 0 Then Return
        For Each f As Form In New ArrayList(Application.OpenForms)
            If f.Modal AndAlso f.Visible AndAlso Not Answered.Contains(f) Then
                ' A dialog is answered on the tick after it shows, once it has filled itself in.
                If Not f.Equals(oSeen) Then
                    oSeen = f
                    Return
                End If
                Answered.Add(f)
                Captions.Add(f.Text)
                oShowing = f
                Answers.Peek()(f)
                Return
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrPoll.Dispose()
    End Sub

    ''' <summary>Closes a message box or dialog with this result.</summary>
    Public Shared Function Result(ByVal DialogResult As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = DialogResult
    End Function

    ''' <summary>Types the file name into a file dialog and presses its Open or Save button.</summary>
    Public Shared Function FileName(ByVal sFile As String) As Action(Of Form)
        Return Sub(f)
                   For Each c As Control In f.Controls
                       Dim cbo As ComboBox = TryCast(c, ComboBox)
                       If cbo IsNot Nothing AndAlso cbo.DropDownStyle = ComboBoxStyle.DropDown Then cbo.Text = sFile
                   Next
                   For Each c As Control In f.Controls
                       If TypeOf c Is Button AndAlso (c.Text = "Open" Or c.Text = "Save") Then CType(c, Button).PerformClick()
                   Next
               End Sub
    End Function

End Class
