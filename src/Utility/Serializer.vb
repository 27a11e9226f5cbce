Imports System.IO
Imports Newtonsoft.Json

Namespace Utility
''' <summary>
''' Serializes and deserializes data into different data formats.
''' </summary>
Friend Class Serializer
    <Flags>
    Friend Enum SerializerOptions
        None = 0
        Formatted = 1
        IncludeImage = 2
        IncludeSecureString = 4
    End Enum

    ''' <summary>The JsonSerializer can be reused.</summary>
    Private Shared ReadOnly jsonSerializer As New JsonSerializer With {
            .TypeNameHandling = TypeNameHandling.Auto,
            .DefaultValueHandling = DefaultValueHandling.Ignore
        }

    ''' <summary>
    ''' Loads a Json file and deserializes it into the object specified in the generic parameter.
    ''' </summary>
    ''' <typeparam name="T">Type of the object to serialize.</typeparam>
    ''' <param name="fileName">Path to the json file.</param>
    ''' <param name="options">Serializer options.</param>
    ''' <returns>Returns a new deserialized object.</returns>
    Friend Shared Function LoadJson(Of T)(ByVal fileName As String, Optional ByVal options As SerializerOptions = SerializerOptions.None) As T
        If fileName Is Nothing OrElse fileName.Length = 0 Then
            Throw New ArgumentException("fileName is null (Nothing in Visual Basic) or empty.", "filename")
        End If

        If File.Exists(fileName) = False Then Return Nothing

        Try
            If options = SerializerOptions.None Then
                Using sr As New StreamReader(fileName)
                    Using reader As JsonReader = New JsonTextReader(sr)
                        Return jsonSerializer.Deserialize(Of T)(reader)
                    End Using
                End Using
            Else
                Dim settings As New JsonSerializerSettings With {.TypeNameHandling = TypeNameHandling.Auto, .DefaultValueHandling = DefaultValueHandling.Ignore}
                Using reader As TextReader = IO.File.OpenText(fileName)
                    Return JsonConvert.DeserializeObject(Of T)(reader.ReadToEnd, settings)
                End Using
            End If
        Catch ex As Exception
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Loads a Json file and deserializes it into an object specified in the arguments.
    ''' </summary>
    Friend Shared Function LoadJson(ByVal fileName As String, ByVal T As Type, Optional ByVal options As SerializerOptions = SerializerOptions.None) As Object
        If fileName Is Nothing OrElse fileName.Length = 0 Then Throw New ArgumentNullException(NameOf(fileName), "fileName is null (Nothing in Visual Basic) or empty.")

        If File.Exists(fileName) = False Then Return Nothing

        Using sr As New StreamReader(fileName), reader As JsonReader = New JsonTextReader(sr)
            Try
                Return jsonSerializer.Deserialize(reader, T)
            Catch ex As Exception
            End Try
        End Using

        Return Nothing
    End Function

    ''' <summary>
    ''' Serializes an Object to Json and saves the file
    ''' </summary>
    ''' <returns>Null if successful otherwise returns error message</returns>
    Friend Shared Function SaveJson(ByVal value As Object, ByVal fileName As String, Optional ByVal options As SerializerOptions = SerializerOptions.None) As String
        If value Is Nothing Then Throw New ArgumentNullException(NameOf(value), "Argument cannot be null (or Nothing in Visual Basic).")
        If fileName Is Nothing OrElse fileName.Length = 0 Then Throw New ArgumentNullException(NameOf(fileName), "FileName is null (Nothing in Visual Basic) or empty.")

        Dim formatted As Boolean = (options And SerializerOptions.Formatted) = SerializerOptions.Formatted

        Try
            jsonSerializer.Formatting = If(formatted, Formatting.Indented, Formatting.None)

            Using sw As TextWriter = IO.File.CreateText(fileName)
                Using writer As JsonWriter = New JsonTextWriter(sw)
                    jsonSerializer.Serialize(writer, value)
                End Using
            End Using

            If formatted Then jsonSerializer.Formatting = Formatting.None
        Catch ex As Exception
            Return ex.Message
        End Try

        Return Nothing
    End Function

End Class
End Namespace
