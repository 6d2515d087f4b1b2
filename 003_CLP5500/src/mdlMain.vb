' Holds process-wide state: application and per-user paths, the shared gobjClApp object, the
' printer list and a Mono flag. It also holds lookup and check-digit helpers. The four carrier
' helpers read a settings file named by gobjClApp.DriverFile, so gobjClApp must be assigned before
' any of them is called. Their AIRLINE or AIRLINECODE values have the form "code,logo". The
' check-digit functions compare a number mod 7 with a trailing digit. GetCarrierLogo converts a
' logo file into a temporary folder and returns "" if the conversion throws.
Option Strict On

Imports System.IO

Imports CALPSLibrary

Module mdlMain

    Public gstrAppPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
    Public gstrLocalApplicationData As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
    Public gobjClApp As CALPSLibrary.App
    ''' <summary>
    ''' Module fields are initialised in declaration order, so gstrLocalApplicationData must stay
    ''' declared above this line or this path loses its base.
    ''' </summary>
    Public gstrLocalAppPath As String = gstrLocalApplicationData & "\CLP5500"
    Public gintUsePrinterType As Integer
    ''' <summary>
    ''' True under Mono, whose Windows Forms some of the code works around.
    ''' </summary>
    Public ReadOnly gblnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    Public Function CheckTwoLetter(ByVal sCarrier As String) As String
        ' The value is read and the file closed before sCarrier is tested, so the Nothing check
        ' only forces an empty result.
        Dim objIni As New CALPSLibrary.clsIni(gobjClApp.DriverFile)
        Dim sTemp As String
        sTemp = objIni.GetIniString("AIRLINE", sCarrier, Nothing)
        CheckTwoLetter = ""

        objIni.Close()

        If sCarrier Is Nothing Then
            Exit Function
        End If

        If Len(sTemp) > 0 Then
            ' The setting value is "code,logo"; this returns the text before the first comma, or
            ' the whole value when it has none. A missing or empty key gives "".
            CheckTwoLetter = Split(sTemp, ",")(0)
        Else
            CheckTwoLetter = ""
        End If

    End Function

    Public Function CheckThreeCode(ByVal sCarrier As String) As String
        Dim objIni As New CALPSLibrary.clsIni(gobjClApp.DriverFile)
        Dim sTemp As String
        sTemp = objIni.GetIniString("AIRLINECODE", sCarrier, Nothing)
        CheckThreeCode = ""

        objIni.Close()

        If sCarrier Is Nothing Then
            Exit Function
        End If

        If Len(sTemp) > 0 Then
            ' Same parsing as CheckTwoLetter, but it reads the AIRLINECODE section.
            CheckThreeCode = Split(sTemp, ",")(0)
        Else
            CheckThreeCode = ""
        End If
    End Function

    Public Function GetLogoFileTwoLetter(ByVal sCarrier As String) As String
        Dim objIni As New CALPSLibrary.clsIni(gobjClApp.DriverFile)
        Dim sTemp As String
        sTemp = objIni.GetIniString("AIRLINE", sCarrier, Nothing)
        GetLogoFileTwoLetter = ""
        objIni.Close()

        If sCarrier Is Nothing Then
            Exit Function
        End If

        If Len(sTemp) > 0 Then
            ' Keeps the text after the first comma. Example: "XX,logo.ldt" has length 11 and its
            ' comma at position 3, so Right takes 8 characters, "logo.ldt". With no comma InStr
            ' gives 0, so the whole value is returned.
            GetLogoFileTwoLetter = Right(sTemp, (Len(sTemp) - InStr(sTemp, ",")))
        Else
            GetLogoFileTwoLetter = ""
        End If
    End Function

    Public Function GetLogoFileThreeCode(ByVal sCarrier As String) As String
        Dim objIni As New CALPSLibrary.clsIni(gobjClApp.DriverFile)
        Dim sTemp As String
        sTemp = objIni.GetIniString("AIRLINECODE", sCarrier, Nothing)
        GetLogoFileThreeCode = ""
        objIni.Close()

        If sCarrier Is Nothing Then
            Exit Function
        End If

        If Len(sTemp) > 0 Then
            ' Same comma split as GetLogoFileTwoLetter, applied to the AIRLINECODE entry.
            GetLogoFileThreeCode = Right(sTemp, (Len(sTemp) - InStr(sTemp, ",")))
        Else
            GetLogoFileThreeCode = ""
        End If
    End Function

    Public Function CheckSeven(ByVal sSeven As String) As Boolean
        CheckSeven = False

        ' The digit check runs only on a number of eight or more characters; anything else returns
        ' False.
        If Not IsNumeric(sSeven) OrElse sSeven.Length < 8 Then

            CheckSeven = False

        Else

            ' Passes only when the first seven digits mod 7 equal the eighth character. Example:
            ' 1234567 mod 7 = 5, so "12345675" passes and "12345670" fails.
            If CStr(CLng(sSeven.Substring(0, 7)) Mod 7) = sSeven.Substring(7, 1) Then
                CheckSeven = True
            Else
                CheckSeven = False
            End If

        End If

    End Function

    Public Structure PrinterInfo
        Dim PrinterName As String
        Dim PrinterType As String
    End Structure

    Public gobjPrinterInfo() As PrinterInfo

    ''' <summary>
    ''' None is 0 and the rest take 1 to 6 in declared order, so reordering changes the integer each
    ''' name maps to.
    ''' </summary>
    Public Enum LabelPrinters
        None = 0
        D5500NE
        D5500
        LX760NE
        LX760
        P640LNE
        P640L
    End Enum

    Public Function HouseSevenCheck(ByVal sHAWBNo As String) As Boolean

        Dim strHouseSevenCheckFlag As String = Nothing

        HouseSevenCheck = False

        ' Reads System.ini beside the executable, not the driver file used by the carrier lookups.
        Dim objIni As New clsIni(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\System.ini")

        strHouseSevenCheckFlag = objIni.GetIniString("HouseSevenCheck", sHAWBNo, Nothing)

        ' A missing value compares equal to "" in VB. So the result is True only when the key
        ' exists with a value other than "" or "0".
        If "" = strHouseSevenCheckFlag Or "0" = strHouseSevenCheckFlag Then
            Exit Function
        End If

        HouseSevenCheck = True

    End Function

    Public Function CheckSevenQUARARIA(ByVal sSeven As String, ByVal HouseName As String) As Boolean

        Dim ret As Boolean = False
        Dim QUARARIATmp As String

        With sSeven

            ' A blank or whitespace-only number counts as valid.
            If .Trim = "" Then
                ret = True
                Return ret
            End If

            ' The length is taken untrimmed, so padding spaces make a 7- or 8-digit number fail.
            If Not (.Length = 7 Or .Length = 8) Then
                Return ret
            End If

            '2019/05/22 KWE対応 ST--->
            If .Length = 8 Then
                ' For 8 characters the first character is ignored and is never checked. Example:
                ' 123456 mod 7 = 4, so "A1234564" passes.
                QUARARIATmp = .Substring(1, 6)
                If Not IsNumeric(QUARARIATmp) OrElse CStr(CLng(QUARARIATmp) Mod 7) <> .Substring(7, 1) Then
                    Return ret
                End If
            Else
                ' For 7 characters the first six digits are checked against the seventh. Example:
                ' "1234564" passes.
                QUARARIATmp = .Substring(0, 6)
                If Not IsNumeric(QUARARIATmp) OrElse CStr(CLng(QUARARIATmp) Mod 7) <> .Substring(6, 1) Then
                    Return ret
                End If
            End If
            '<------------------------------------------

            ret = True

        End With

        Return ret

    End Function

    Friend Function GetCarrierLogo(ByVal FolderName As String, ByVal FileName As String) As String

        Dim objConvert As New LdtToBmp.ConvLdtToBmp
        objConvert.TargetFolder = FolderName
        objConvert.LDTFile = FileName

        ' Path.GetTempPath ends with a separator, so this forms a subfolder named after the
        ' assembly.
        objConvert.OutputFolder = Path.GetTempPath & My.Application.Info.AssemblyName

        ' Any conversion failure becomes "", so callers cannot tell an error from an empty result.
        Try
            Return objConvert.FileConvert(Nothing)

        Catch ex As Exception

            Return ""

        End Try


    End Function

End Module
