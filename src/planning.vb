Imports Microsoft.VisualBasic.ControlChars
Imports System.IO
Imports System.Math
Imports System.Text.RegularExpressions

Module planning
    Public Const SWVERSION_PLANNER As String = "8.87"
    Public dblGradVal As Double
    Public txtResult1 As String
    Public termstr As String = vbCrLf
    Public dwStepped As Integer = 1
    Public TargetLoad As Double

    Public Calcount As Integer

    Public Redfound As Boolean
    Public Enum eCalcOptions
        full
        jibhoriz
        longReach
        shortReach
    End Enum
    'Module-level variables
    Public dblStepped As Double

    Public dwOriginalTandLift As Integer = 0
    Public fourboomCalcOpt As eCalcOptions = eCalcOptions.full
    Public jibAttached As Boolean = False
    Public heightlimited As Integer
    Public dipperheight As Double
    Public dipperramheight As Double
    Public dipperheightfound As Boolean
    Public dipperpinmaxhgt As Double


    'Purposes - Updates most, but not all, variables dependent on NORVINIX settings ('Globals')
    '           MUST be called AFTER a LiftReq command, done separately because trying many angles and
    '               each time doing all this was just too slow.

    Public Sub UpdatesHere()


        ' Counts every call; nothing here resets it.
        Calcount = Calcount + 1
        DoArm()
        DoRam()
        ' dblMl takes TargetLoad after DoArm and DoRam and before DoMcCogs and DoTipping, so a
        ' later change to TargetLoad is only picked up on the next call.
        dblMl = TargetLoad  'transfers calculated needed load to global variable
        DoMcCogs()
        DoTipping()


    End Sub

    ''' <summary>
    ''' Each angle is rounded to one decimal place before it is stored, e.g. 37.46 becomes 37.5. The
    ''' current, F and target copies all start equal.
    ''' </summary>
    Public Sub SetAGlobs(ByVal a1 As Double, ByVal a2 As Double, ByVal a3 As Double, Optional ByVal a4 As Double = 0.0#)
        '
        'Purpose - Sets globals for "A" (boom angles) values to those passed in for this call.
        '               Three angles possibly passed, will set all that are relevant for current analysis type (jib, Boom, etc)

        dblPreBoomA = Math.Round(a1, 1)
        dblFPreBoomA = dblPreBoomA
        dblPreBoomTarg = dblPreBoomA

        ' When dblMf is zero, a2 is ignored and the fore boom angles keep their previous values.
        If dblMf <> 0 Then
            dblForeBoomA = Math.Round(a2, 1)
            dblFForeBoomA = dblForeBoomA
            dblForeBoomTarg = dblForeBoomA
        End If

        ' In hook mode 3 both dipper sets are written, so an omitted a4 sets the alternate dipper
        ' angle to 0.0.
        If dwHookOn = 3 Then 'bucket only
            dblDipperA = Math.Round(a3, 1)
            dblFDipperA = dblDipperA    'Reset every time in case we've screwed with it in our analysis'
            dblDipperTarg = dblDipperA
            dblEitherDipperA = dblDipperA
            dblAltDipperA = Math.Round(a4, 1)
            dblFAltDipperA = dblAltDipperA
            dblAltDipperTarg = dblAltDipperA

        ElseIf dwAltDipFit = 1 Then
            ' Here a3 fills the alternate dipper values, while dblDipperA and dblFDipperA keep
            ' their previous values.
            dblAltDipperA = Math.Round(a3, 1)
            dblFAltDipperA = dblAltDipperA
            dblDipperTarg = dblAltDipperA
            dblEitherDipperA = dblAltDipperA
        Else
            dblDipperA = Math.Round(a3, 1)
            dblFDipperA = dblDipperA    'Reset every time in case we've screwed with it in our analysis'
            dblDipperTarg = dblDipperA
            dblEitherDipperA = dblDipperA
        End If

    End Sub
    Public Function ValidAngle(ByVal angleStr As String, ByRef errorMessage As String) As Boolean
        'purpose - validates an angle value, passed in as string.
        '   Return True on success
        '   Return False on failure, together with a returned Error Message value

        Dim angle As Double
        Try
            ' Text that CDec cannot convert throws and is caught below, so non-numeric or empty
            ' input returns False.
            angle = CDec(angleStr)
            ' Both ends are accepted, so 0 and 360 are valid.
            If angle >= 0.0 And angle <= 360.0 Then
                ' errorMessage is left untouched on success.
                ValidAngle = True
            Else
                errorMessage = "Invalid angle"
                ValidAngle = False
            End If
        Catch
            errorMessage = "Invalid angle"
            ValidAngle = False
        End Try
    End Function

    Public Sub LogToFile(Optional ByVal FileName As String = "logfile.csv", Optional ByVal NoSplash As Integer = 0)
        'Not used anymore, keeping here just to keep the calls from the user interface code happy
    End Sub
    Public Function GetFileNameFromBaseName(ByVal fileBaseName As String, ByVal fileType As String) As String
        'purpose - Searches current directory for a file which:
        '   - starts with the fileBaseName passed as parameter, AND
        '   - ends in the fileType pased as parameter.
        'If so, returns the file name, otherwise returns NULL.

        Dim tempBaseFileName As String = Nothing
        Dim matchingBaseFileName As String = Nothing
        Dim currentDir As String = Directory.GetCurrentDirectory()
        Dim aFileName As String

        ' A three-letter type such as rtf also matches longer extensions in this search, so the
        ' ending is checked again below.
        Dim fileArray() As String = Directory.GetFileSystemEntries(currentDir, "*." + fileType)
        For Each aFileName In fileArray
            ' Only the name is kept, so the caller must open it relative to the current directory.
            tempBaseFileName = Path.GetFileName(aFileName)
            '
            ' Match if:
            '       - file starts with fileBaseName passed in, and
            '       - file ends with the type passed in.
            '
            If tempBaseFileName.StartsWith(fileBaseName) AndAlso tempBaseFileName.EndsWith(fileType) Then
                matchingBaseFileName = tempBaseFileName
                ' The first match wins, and the order of entries is not defined.
                Exit For
            End If
        Next

        ' Nothing when no entry matches.
        Return matchingBaseFileName
    End Function
End Module
