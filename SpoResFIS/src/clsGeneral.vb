''' <summary>
''' Shared helpers for the main form: status text, cached logo bitmaps, a grid search and license
''' codes. CheckLicense prefixes the holder name with a type letter and compares the entered code
''' with CreateLicenseCode's result. CreateLicenseCode repeats the name to at least twelve
''' characters, scrambles it through Decoding against a 150-digit key joined from the constants,
''' keeps twelve digits and groups them with dashes. The license outcome is written to My.Settings
''' either way, and logos stay cached and shared until ReleaseLogos disposes them.
''' </summary>
Public Class clsGeneral
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' License Codes
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    ' Die vereinbarte Schlüssel
    Private Const LicenseType As Integer = 1

    ''' <summary>
    ''' Twelve scrambled digits are kept and a dash follows every three, giving the form
    ''' ddd-ddd-ddd-ddd.
    ''' </summary>
    Private Const CodeLength As Integer = 12
    Private Const CodeSeparation As Integer = 3
    Private Const Key0 As String = "3393751978"
    Private Const Key1 As String = "7105542421"
    Private Const Key2 As String = "3122881054"
    Private Const Key3 As String = "7987735271"
    Private Const Key4 As String = "1517562270"
    Private Const Key5 As String = "5929912328"
    Private Const Key6 As String = "9562368988"
    Private Const Key7 As String = "2431478500"
    Private Const Key8 As String = "9399711489"
    Private Const Key9 As String = "1143327951"
    Private Const Key10 As String = "9842532277"
    Private Const Key11 As String = "6329758167"
    Private Const Key12 As String = "5988563895"
    Private Const Key13 As String = "9025696516"
    Private Const Key14 As String = "5748649239"

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Statustext aktualisieren
    ''' </summary>
    Public Shared Sub MainStatusInfo(ByVal Text As String)
        ' Sets the label on the default frmMain instance, so call it from the UI thread.
        frmMain.lblStatusInfo.Text = Text
    End Sub

    ' The list screens' logos: each file is read once into a copy, so the file is not locked and
    ' every page uses the same bitmap. ReleaseLogos frees them when a list screen closes.
    Private Shared ReadOnly logoCache As New Dictionary(Of String, Drawing.Bitmap)

    Public Shared Function GetLogo(ByVal sFile As String) As Drawing.Bitmap
        ' The key is the path string as given, so two spellings of one file load two copies; a
        ' missing or unreadable file throws here and nothing is cached.
        If Not logoCache.ContainsKey(sFile) Then
            Using bmpFile As New Drawing.Bitmap(sFile)
                logoCache(sFile) = New Drawing.Bitmap(bmpFile)
            End Using
        End If
        ' Every caller gets the same instance, so callers must not dispose it; only ReleaseLogos
        ' does.
        Return logoCache(sFile)
    End Function

    Public Shared Sub ReleaseLogos()
        For Each bmp As Drawing.Bitmap In logoCache.Values
            bmp.Dispose()
        Next
        logoCache.Clear()
    End Sub

    Public Shared Function SearchGridValue(ByVal dtg As DataGridView, ByVal ColumnName As String, ByVal ValueToSearch As String) As Boolean
        Dim Found As Boolean = False
        Dim GridValue As String = ""
        Dim SearchValue As String = ValueToSearch.Trim.ToLower
        Dim RowIndex As Integer = 0
        Dim RowCount As Integer = 0

        Try
            If dtg.Rows.Count - 1 = 0 OrElse dtg.CurrentRow Is Nothing Then
                RowIndex = 0
            Else
                RowIndex = dtg.CurrentRow.Index + 1
            End If

            If RowIndex > dtg.Rows.Count Then RowIndex = dtg.Rows.Count - 1
            If dtg.Rows.Count > 0 Then
                ' Scans from the first row whatever the current row is, and stops at the new-row
                ' placeholder. A null cell compares as an empty string, and an unknown column name
                ' throws, is shown as a message and gives False.
                For Each row As DataGridViewRow In dtg.Rows
                    If row.IsNewRow Then
                        Exit For
                    End If
                    GridValue = Convert.ToString(row.Cells(ColumnName).Value).Trim.ToLower
                    If GridValue = SearchValue Then
                        Found = True
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            MsgBox("Error: " & ex.Message, MsgBoxStyle.Information)
        End Try

        Return Found
    End Function

    Public Shared Function CheckLicense(ByVal strLicenceHolder As String, ByVal strLicenseCode As String) As Boolean
        Dim LicenseCode As String = ""

        Dim fi As Integer = LicenseType

        ' Chr(64 + 1) is "A", so the code is built for "A" followed by the holder name.
        LicenseCode = CreateLicenseCode(Chr(64 + fi) & strLicenceHolder)

        ' On a mismatch the stored holder and code are reset to the demo values, so a wrong entry
        ' also drops an earlier valid license.
        If LicenseCode = strLicenseCode Then
            'Registrierung erfolgreich
            My.Settings.strLicenseHolder = strLicenceHolder
            My.Settings.strLicenseCode = strLicenseCode
            My.Settings.blnLicensed = True

            Return True

        Else
            'Registrierung fehlgeschlagen
            My.Settings.strLicenseHolder = "DEMO-Version"
            My.Settings.strLicenseCode = ""
            My.Settings.blnLicensed = False

            Return False
        End If
    End Function

    Public Shared Function CreateLicenseCode(ByVal LicenseHolder As String) As String
        Dim temp As String = ""
        Dim licHolder As String = ""
        Dim i As Integer
        Dim j As Integer

        'Name mit Schlüsseln zusammenfügen
        While Len(LicenseHolder) < CodeLength
            ' Doubling, e.g. a 5-character name becomes 10 then 20 characters; CheckLicense's
            ' prefix letter means the name is never empty here.
            LicenseHolder = LicenseHolder & LicenseHolder
        End While

        'Codes schlüsseln
        temp = Decoding(LicenseHolder)

        If (Len(temp) > CodeLength) Then temp = Left(temp, CodeLength)

        j = 0

        For i = 1 To Len(temp)
            j = j + 1

            If j > CodeSeparation Then
                j = 0
                ' Stepping i back makes the next pass emit the character that the dash displaced,
                ' e.g. character 4 follows the first dash.
                i = i - 1

                licHolder = licHolder & "-"
            Else
                licHolder = licHolder & Mid(temp, i, 1)
            End If
        Next

        Return licHolder
    End Function

    Public Shared Function Decoding(ByVal LicenseHolder As String) As String
        Dim ZC_Key As String = ""
        Dim i As Integer = 0
        Dim ZWert As Integer = 0
        Dim n As String = ""
        Dim p1 As Long = 0
        Dim p2 As Integer = 0
        Dim XWert As String = ""

        ZC_Key = Key0
        ZC_Key = ZC_Key & Key1
        ZC_Key = ZC_Key & Key2
        ZC_Key = ZC_Key & Key3
        ZC_Key = ZC_Key & Key4
        ZC_Key = ZC_Key & Key5
        ZC_Key = ZC_Key & Key6
        ZC_Key = ZC_Key & Key7
        ZC_Key = ZC_Key & Key8
        ZC_Key = ZC_Key & Key9
        ZC_Key = ZC_Key & Key10
        ZC_Key = ZC_Key & Key11
        ZC_Key = ZC_Key & Key12
        ZC_Key = ZC_Key & Key13
        ZC_Key = ZC_Key & Key14

        ' One key digit per character, picked by its character code; codes above 130 are halved,
        ' so single-byte codes up to 255 stay within the 150 digits.
        For i = 1 To Len(LicenseHolder)
            ZWert = Asc(Mid$(LicenseHolder, i, 1))
            If ZWert > 130 Then ZWert = Int(ZWert / 2)
            n = n & Mid(ZC_Key, ZWert, 1)
        Next

        For i = 1 To Len(n)
            p1 = Val(Mid$(n, i, 1))
            ' Folds the digit into 1..Len(n) and maps 0 to 1; digits are at most 9, so the fold
            ' only matters when n is shorter than nine.
            If p1 > Len(n) Then
                p2 = Int(p1 / Len(n))
                p1 = p1 - (p2 * Len(n))
            Else
                If p1 = 0 Then p1 = 1
            End If

            ' n holds only digits, whose codes 48 to 57 select one of ten key digits to overwrite
            ' the position named by digit i.
            Mid$(n, p1, 1) = Mid(ZC_Key, Asc(Mid$(n, p1, 1)), 1)
        Next

        For i = 1 To Len(n)
            p1 = Val(Mid$(n, i, 1))
            If p1 > Len(n) Then
                p2 = Int(p1 / Len(n))
                p1 = p1 - (p2 * Len(n))
            Else
                If p1 = 0 Then p1 = 1
            End If

            ' XOR of two digits lies between 0 and 15; Str adds a leading space that Mid strips,
            ' so XWert gains one or two characters, e.g. 9 Xor 6 gives "15", while n keeps only
            ' the last digit, 5.
            XWert = XWert & Mid(Str(Val(Mid$(n, i, 1)) Xor Val(Mid$(n, p1, 1))), 2)
            Mid$(n, i, 1) = Right(Str(Val(Mid$(n, i, 1)) Xor Val(Mid$(n, p1, 1))), 1)
        Next

        For i = 1 To Len(n)
            p1 = Val(Mid$(n, i, 1))
            If p1 > Len(XWert) Then
                p2 = Int(p1 / Len(XWert))
                p1 = p1 - (p2 * Len(XWert))
            Else
                If p1 = 0 Then p1 = 1
            End If

            ' Adds a digit of XWert and keeps the last digit, e.g. 7 + 8 = 15 leaves 5, so n stays
            ' all digits.
            Mid$(n, i, 1) = Right(Str(Val(Mid$(n, i, 1)) + Val(Mid$(XWert, p1, 1))), 1)
        Next

        Decoding = n
    End Function
End Class
