Imports System.Data.SqlClient
Imports System.IO.Path
Imports System.IO
Imports NextComponents.DatabaseObjects.DAL
Module Module1

    Private p As New Process

    ''' <summary>
    ''' This is a module-level field, so one instance is shared by every caller.
    ''' </summary>
    Public dataDal As New NextComponents.DatabaseObjects.DAL
    ''' <summary>
    ''' Returns the bytes from the first recognised image header to the end of the field, and throws
    ''' when no header is found in the first 300 characters.
    ''' </summary>
    Public Function GetImageBytesFromOLEField(ByVal oleFieldBytes() As Byte) As Byte()
        'Logic: OLE Field contains extra information prepended to a standard image format. 
        'Therefore, the logic here is to find the index of the standard header in the OLE field and return only the image portion (byte array)


        Dim HeaderText As String
        Dim PNGHeaderText As String
        Dim JPGHeaderText As String
        Dim GIFHeaderText As String
        Dim TIFHeaderText As String
        Dim BMPHeaderText As String

        'Header ( BM6 ) for the bitmap image
        BMPHeaderText = "BM"
        'Header ( ÿØÿ ) for the jpg image
        JPGHeaderText = Microsoft.VisualBasic.ChrW(255).ToString & Microsoft.VisualBasic.ChrW(216).ToString & Microsoft.VisualBasic.ChrW(255).ToString
        'Header ( ‰PNG) for the png Image
        PNGHeaderText = Microsoft.VisualBasic.ChrW(137).ToString & "PNG" & vbCrLf & Microsoft.VisualBasic.ChrW(26).ToString & vbLf
        'Header ( GIF8 ) for gif images
        GIFHeaderText = "GIF" & "8"
        'Header ( II* ) for tiff
        TIFHeaderText = "II" & "*" & Microsoft.VisualBasic.ChrW(0).ToString

        'Convert the OLEField into a string.
        Dim Str As String

        ' The header position found in this decoded text is used as the byte offset into
        ' oleFieldBytes, so each byte must become exactly one character.
        Str = System.Text.Encoding.GetEncoding("iso-8859-1").GetString(oleFieldBytes)

        'Examine the first 300 characters for the header. Otherwise the whole binary will be converted into string 
        'which will take a long time to search in.

        Dim StringVal As String
        ' A field shorter than 300 characters is searched whole.
        StringVal = Str.Substring(0, Math.Min(300, Str.Length))

        'Search for the standard image headers in the string
        Dim StringIndexOf As Integer
        StringIndexOf = -1

        ' The header that appears earliest in the data wins.
        If StringVal.IndexOf(BMPHeaderText) <> -1 Then
            StringIndexOf = StringVal.IndexOf(BMPHeaderText)
        ElseIf StringVal.IndexOf(JPGHeaderText) <> -1 Then
            StringIndexOf = StringVal.IndexOf(JPGHeaderText)
        ElseIf StringVal.IndexOf(PNGHeaderText) <> -1 Then
            StringIndexOf = StringVal.IndexOf(PNGHeaderText)
        ElseIf StringVal.IndexOf(GIFHeaderText) <> -1 Then
            StringIndexOf = StringVal.IndexOf(GIFHeaderText)
        ElseIf StringVal.IndexOf(TIFHeaderText) <> -1 Then
            StringIndexOf = StringVal.IndexOf(TIFHeaderText)
        Else : Throw New Exception("Unable to determine header size for the OLE Object")
        End If
        For Each HeaderText In {JPGHeaderText, PNGHeaderText, GIFHeaderText, TIFHeaderText}
            If StringVal.IndexOf(HeaderText) <> -1 And StringVal.IndexOf(HeaderText) < StringIndexOf Then StringIndexOf = StringVal.IndexOf(HeaderText)
        Next

        If StringIndexOf = -1 Then
            Throw New Exception("Unable to determine header size for the OLE Object")
        End If

        'Now that we have the image index, read only the bytes of the image and leave the unwanted bytes
        Dim ImageBytes() As Byte
        ' Example: a 1000-byte field with the header at 78 gives a 922-byte image, indexes 0 to
        ' 921.
        ReDim ImageBytes(oleFieldBytes.Length - StringIndexOf - 1)
        Array.ConstrainedCopy(oleFieldBytes, StringIndexOf, ImageBytes, 0, oleFieldBytes.Length - StringIndexOf)
        Return ImageBytes
    End Function

    Public Function FormatDateX(ByVal Expression As String) As String
        ' Returns a quoted SQL literal such as '05/Mar/2021', or an unquoted NULL, so the result
        ' can go straight into a statement.
        If Expression = "" Or Expression = Nothing Or IsDateX(Expression) = False Then
            FormatDateX = "NULL"
        Else
            FormatDateX = "'" & Format(DateValue(Expression), "dd/MMM/yyyy") & "'"
        End If

    End Function

    ''' <summary>
    ''' Expects the day, month and two-digit year at positions 1-2, 4-5 and 7-8. Separators are not
    ''' checked, and for 05/03/2021 only "20" is read as the year.
    ''' </summary>
    Public Function IsDateX(ByVal Expression As String) As Boolean
        ' Returns True if passed string is a date.
        Dim Day As String = Mid(Expression, 1, 2)
        Dim Month As String = Mid(Expression, 4, 2)
        Dim Year As String = Mid(Expression, 7, 2)
        ' DaysInMonth rejects year 0. Any other two-digit year nn has the same leap rule as 20nn,
        ' so using 2000 keeps "00" consistent with them.
        If Year = "00" Then Year = "2000"
        If Not IsNumeric(Day) Or Not IsNumeric(Month) Or Not IsNumeric(Year) Or Len(Day) <> 2 Or Len(Month) <> 2 Or Len(Year) < 2 Then Return False
        If Val(Month) > 12 Or Val(Month) < 1 Then Return False
        If Val(Day) > Date.DaysInMonth(Val(Year), Val(Month)) Or Val(Day) < 1 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Runs MKDIR on the database server's file system through xp_cmdshell, so FolderPath is a
    ''' server path. Connection must be closed on entry, since it is opened and closed here. Any
    ''' error returns False.
    ''' </summary>
    Friend Function CreateFolder(ByVal FolderPath As String, ByVal Connection As SqlConnection) As Boolean
        CreateFolder = True
        Dim Sql As String
        Dim cmd As SqlCommand
        ' The command passes through a varchar(400) variable, so any text beyond 400 characters is
        ' cut off.
        Sql = "Declare @MKDIRPath Varchar(400)"
        Sql &= vbCrLf & " Set @MKDIRPath=@Command"
        Sql &= vbCrLf & " Exec master.dbo.xp_cmdshell @MKDIRPath"
        cmd = New SqlCommand(Sql, Connection)
        Try
            cmd.Parameters.AddWithValue("@Command", "MKDIR """ & EscapeForCmd(FolderPath) & """")
            Connection.Open()
            cmd.ExecuteNonQuery()
            Connection.Close()
        Catch ex1 As SqlException
            CreateFolder = False
        Catch ex As Exception
            CreateFolder = False
        Finally
            If Connection.State = ConnectionState.Open Then Connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Uses the same server-side execution and closed-connection rule as CreateFolder. Failures are
    ''' also shown in a message box before False is returned.
    ''' </summary>
    Friend Function CopyFile(ByVal SourcePath As String, ByVal TargetPath As String, ByVal Connection As SqlConnection) As Boolean
        CopyFile = True
        Dim Sql As String
        Dim cmd As SqlCommand
        Sql = " Use Master  "
        Sql &= vbCrLf & "Exec master.dbo.xp_cmdshell @Command"
        cmd = New SqlCommand(Sql, Connection)
        Try
            cmd.Parameters.AddWithValue("@Command", "Copy """ & EscapeForCmd(SourcePath) & """  """ & EscapeForCmd(TargetPath) & """")
            Connection.Open()
            cmd.ExecuteNonQuery()
            Connection.Close()
        Catch ex1 As SqlException
            MessageBox.Show(ex1.Number & "  ;" & ex1.Message)
            CopyFile = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            CopyFile = False
        Finally
            If Connection.State = ConnectionState.Open Then Connection.Close()
        End Try

    End Function

    ''' <summary>
    ''' When FirstLine is True, "&gt;" overwrites the file; otherwise "&gt;&gt;" appends. All errors
    ''' are swallowed, including unbalanced quotes in Info.
    ''' </summary>
    Friend Sub WriteInfo(ByVal FilePath As String, ByVal Info As String, ByVal FirstLine As Boolean, ByVal Connection As SqlConnection)
        Dim Sql As String
        Dim cmd As SqlCommand
        Sql = "Exec master.dbo.xp_cmdshell @Command"
        cmd = New SqlCommand(Sql, Connection)
        Try
            ' The echo command writes the surrounding double quotes into the file along with Info.
            cmd.Parameters.AddWithValue("@Command", "Echo """ & EscapeForCmd(Info) & """" & IIf(FirstLine, " > """, " >> """) & EscapeForCmd(FilePath) & """")
            Connection.Open()
            cmd.ExecuteNonQuery()
            Connection.Close()
        Catch ex As Exception
        Finally
            If Connection.State = ConnectionState.Open Then Connection.Close()
        End Try

    End Sub

    Friend Sub DeleteFile(ByVal FilePath As String, ByVal Connection As SqlConnection)
        Try
            Dim Sql As String
            Dim cmd As SqlCommand
            Sql = " Use Master  "
            Sql &= vbCrLf & "Exec master.dbo.xp_cmdshell @Command"
            cmd = New SqlCommand(Sql, Connection)
            cmd.Parameters.AddWithValue("@Command", "Del """ & EscapeForCmd(FilePath) & """")
            ' Accepts an already open connection, but always leaves it closed afterwards.
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If
            cmd.ExecuteNonQuery()
            Connection.Close()
        Catch ex As Exception

        Finally
            If Connection.State = ConnectionState.Open Then Connection.Close()
        End Try
    End Sub

    Friend Sub DeleteFileAndFolder(ByVal MainDataBaseFolderPath As String, ByVal Connection As SqlConnection, Optional ByVal CommonDataBaseFolderPath As String = Nothing)

        ' Each failing statement is skipped, so a missing file does not stop the later steps, and
        ' no error reaches the caller.
        On Error Resume Next
        Dim Sql As String = " Use Master  "
        Sql &= vbCrLf & "Exec master.dbo.xp_cmdshell @DataFileCommand"
        Sql &= vbCrLf & "Exec master.dbo.xp_cmdshell @LogFileCommand"
        ' RD removes only an empty folder, so both Del commands must run before it.
        Sql &= vbCrLf & "Exec master.dbo.xp_cmdshell @FolderCommand"

        Dim cmd As New SqlCommand(Sql, Connection)
        cmd.Parameters.AddWithValue("@DataFileCommand", "Del """ & EscapeForCmd(MainDataBaseFolderPath) & "\nextERPstructure_Data.mdf""")
        cmd.Parameters.AddWithValue("@LogFileCommand", "Del """ & EscapeForCmd(MainDataBaseFolderPath) & "\nextERPstructure_log.ldf""")
        cmd.Parameters.AddWithValue("@FolderCommand", "RD """ & EscapeForCmd(MainDataBaseFolderPath) & """")
        Connection.Open()
        cmd.ExecuteNonQuery()
        Connection.Close()

    End Sub

    ''' <summary>
    ''' Works on the local file system, and any error is ignored.
    ''' </summary>
    Friend Sub DeleteFile(ByVal FilePath As String)
        Try
            If System.IO.File.Exists(FilePath) Then
                System.IO.File.Delete(FilePath)
            End If
        Catch ex As Exception

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Files and then subfolders are deleted before the folder itself, because Directory.Delete
    ''' without the recursive flag fails on a non-empty folder. Exceptions propagate to the caller.
    ''' </summary>
    Friend Sub DeleteDirectory(ByVal path As String)
        If System.IO.Directory.Exists(path) Then
            'Delete all files from the Directory
            For Each filename As String In System.IO.Directory.GetFiles(path)
                File.Delete(filename)
            Next
            'Delete all child Directories
            For Each d As String In System.IO.Directory.GetDirectories(path)
                DeleteDirectory(d)
            Next
            'Delete a Directory
            System.IO.Directory.Delete(path)
        End If
    End Sub

    ''' <summary>
    ''' Callers wrap the result in double quotes, which is why inQuotes starts True. Example:
    ''' a"b&amp;c"d becomes a"b^&amp;c"d. Nothing becomes an empty string.
    ''' </summary>
    Private Function EscapeForCmd(ByVal Text As String) As String
        'The value is placed between double quotes on the command line; any part that
        'falls outside the quotes has its shell metacharacters escaped with a caret.
        Dim sb As New System.Text.StringBuilder()
        Dim inQuotes As Boolean = True
        For Each c As Char In If(Text, "")
            If c = """"c Then
                inQuotes = Not inQuotes
            ElseIf Not inQuotes AndAlso "^&|<>()".IndexOf(c) >= 0 Then
                sb.Append("^"c)
            End If
            sb.Append(c)
        Next
        ' An odd number of quotes would leave the caller's closing quote unmatched.
        If Not inQuotes Then Throw New ArgumentException("Unbalanced quotes in command argument.")
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Returns False for an auto-increment column even when the name matches.
    ''' </summary>
    Friend Function ColumnExists(ByVal Column As String, ByVal tbl As DataTable) As Boolean
        Dim Col As DataColumn
        For Each Col In tbl.Columns
            If Column = Col.ToString And Col.AutoIncrement = False Then Return True
        Next
        Return False
    End Function
End Module
