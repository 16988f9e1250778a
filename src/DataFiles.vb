Imports System.Globalization
Imports System.IO
Imports System.Reflection

''' <summary>
''' Reads and writes the files in strDir that describe the machine. data.dat, settings.dat,
''' user.dat and sums.dat hold one "name value" pair a line; the tipping tables are CSV files.
''' </summary>
Module DataFiles
    ''' <summary>
    ''' The name and value of each line of a "name value" file; a missing file gives none.
    ''' </summary>
    Private Function FilePairs(ByVal fileName As String) As List(Of String())
        FilePairs = New List(Of String())
        Dim path As String = System.IO.Path.Combine(strDir, fileName)
        If Not File.Exists(path) Then Return FilePairs
        For Each line As String In File.ReadAllLines(path)
            Dim pair() As String = line.Trim().Split(New Char() {" "c, ControlChars.Tab}, 2, StringSplitOptions.RemoveEmptyEntries)
            If pair.Length = 2 Then FilePairs.Add(New String() {pair(0), pair(1).Trim()})
        Next
    End Function

    ''' <summary>
    ''' Sets each Module2 value that the file names; values it leaves out stay as they are.
    ''' </summary>
    Private Sub ValueFileRead(ByVal fileName As String)
        For Each pair As String() In FilePairs(fileName)
            Dim field As FieldInfo = GetType(Module2).GetField(pair(0), BindingFlags.Public Or BindingFlags.Static Or BindingFlags.IgnoreCase)
            If field IsNot Nothing Then
                field.SetValue(Nothing, Convert.ChangeType(pair(1), field.FieldType, CultureInfo.InvariantCulture))
            End If
        Next
    End Sub

    Public Sub DataFileRead()
        ValueFileRead("data.dat")
    End Sub

    Public Sub SettingsFileRead()
        ValueFileRead("settings.dat")
    End Sub

    Public Sub UserFileRead()
        ValueFileRead("user.dat")
    End Sub

    Public Sub UserFileSave()
        File.WriteAllLines(System.IO.Path.Combine(strDir, "user.dat"), New String() {
            "dwRadMethod " & dwRadMethod,
            "dwCantGradInter " & dwCantGradInter,
            "dwDualHydLimOn " & dwDualHydLimOn,
            "dwOldTandHydLim " & dwOldTandHydLim,
            "dwTandLift " & dwTandLift})
    End Sub

    ''' <summary>
    ''' Works out the values that follow from the files' values.
    ''' </summary>
    Public Sub SetupGlobals()
        dblZBoomLSquared = dblZBoomL * dblZBoomL
        dblZBoomRSquared = dblZBoomR * dblZBoomR
    End Sub

    ''' <summary>
    ''' Checks each file that sums.dat names against the sum of its bytes there, and tells the user
    ''' which is missing or has changed.
    ''' </summary>
    Public Sub SumsFileRead()
        If Not File.Exists(System.IO.Path.Combine(strDir, "sums.dat")) Then
            frmMsg.Show("No file sums.dat to check the data files against", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
            Exit Sub
        End If
        For Each pair As String() In FilePairs("sums.dat")
            Dim path As String = System.IO.Path.Combine(strDir, pair(0))
            If Not File.Exists(path) Then
                frmMsg.Show("File " & pair(0) & " is missing", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
            Else
                Dim sum As Long = 0
                For Each b As Byte In File.ReadAllBytes(path)
                    sum += b
                Next
                If CStr(sum) <> pair(1) Then
                    frmMsg.Show("File " & pair(0) & " has been changed", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the single-wheel, road, stabiliser and backing tables from a fresh start.
    ''' </summary>
    Public Sub TippingFileRead1W(ByVal fileName As String)
        ReDim TippingCRd(1, 35)
        ReDim TippingCRl1W(1, 3, 1, 35)
        TippingSTAB = New TippingCS
        ReDim BackingCRd(1, 35)
        ReDim BackingCRl(1, 1, 35)
        TippingFileRead(fileName)
    End Sub

    ''' <summary>
    ''' Reads the two-wheel table from a fresh start.
    ''' </summary>
    Public Sub TippingFileRead2W(ByVal fileName As String)
        ReDim TippingCRl2W(3, 1, 35)
        TippingFileRead(fileName)
    End Sub

    ''' <summary>
    ''' After a header line, each line is: table, up to four indexes in the order of the table's
    ''' dimensions, Stub, Fore, Dipper, Slew, Cant, Grad, TypedLoad, PLtd, CWt, Extn, r. A
    ''' backing row gives only Slew, Cant and r; CalculateTip works out each tipping row's x, z
    ''' and r.
    ''' </summary>
    Private Sub TippingFileRead(ByVal fileName As String)
        Dim path As String = System.IO.Path.Combine(strDir, fileName)
        If Not File.Exists(path) Then Exit Sub
        For Each line As String In File.ReadAllLines(path).Skip(1)
            Dim f() As String = line.Split(","c)
            If f.Length < 16 Then Continue For
            Dim i1 As Integer = CInt(Val(f(1)))
            Dim i2 As Integer = CInt(Val(f(2)))
            Dim i3 As Integer = CInt(Val(f(3)))
            Dim i4 As Integer = CInt(Val(f(4)))
            Dim backing As BackingCS
            backing.Slew = Val(f(8))
            backing.Cant = Val(f(9))
            backing.r = Val(f(15))
            Dim row As TippingCS
            row.Stub = Val(f(5))
            row.Fore = Val(f(6))
            row.Dipper = Val(f(7))
            row.Slew = backing.Slew
            row.Cant = backing.Cant
            row.Grad = Val(f(10))
            row.TypedLoad = Val(f(11))
            row.PLtd = CInt(Val(f(12)))
            row.CWt = Val(f(13))
            row.Extn = Val(f(14))
            Select Case f(0).Trim()
                Case "BackingCRd"
                    BackingCRd(i1, i2) = backing
                Case "BackingCRl"
                    BackingCRl(i1, i2, i3) = backing
                Case "TippingCRd"
                    updates.CalculateTip(row)
                    TippingCRd(i1, i2) = row
                Case "TippingCRl1W"
                    updates.CalculateTip(row)
                    TippingCRl1W(i1, i2, i3, i4) = row
                Case "TippingCRl2W"
                    updates.CalculateTip(row)
                    TippingCRl2W(i1, i2, i3) = row
                Case "TippingSTAB"
                    updates.CalculateTip(row)
                    TippingSTAB = row
            End Select
        Next
    End Sub
End Module
