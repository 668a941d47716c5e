' Produces machine-identifying strings, one from a native library asked only for its disk source
' and one from the MAC address of a network adapter found through WMI. Both methods by default
' pass their raw value through the shared MD5 helper, which returns a 32-character lowercase hex
' digest.
Imports Microsoft.Win32  '导入名称空间
Imports System.Security.Cryptography
Public Class CLSCharacteristic
    ''' <summary>
    ''' ANSI-marshaled native import; the four Boolean flags choose which hardware sources the
    ''' library reads, and RegCode is passed through unchanged.
    ''' </summary>
    Private Declare Ansi Function GetHardwareID Lib "HardwareID.DLL" (ByVal HDD As Boolean, ByVal NIC As Boolean, ByVal CPU As Boolean, ByVal BIOS As Boolean, ByVal RegCode As String) As String

    Public Function GetHardDiskCode(Optional ByVal isMD5 As Boolean = True) As String
        Dim ID As String = Nothing
        Dim HDD As Boolean = True
        Dim NIC As Boolean = False
        Dim CPU As Boolean = False
        Dim BIOS As Boolean = False
        Dim RegCode As String = ("XXXX-XXXX")
        ' Only HDD is True here, so only the disk source is requested.
        ID = GetHardwareID(HDD, NIC, CPU, BIOS, RegCode)
        If isMD5 = True Then
            Return getmd5(ID)
        Else
            Return ID

        End If
    End Function

    Public Function GetNICCode(Optional ByVal isMD5 As Boolean = True) As String
        Dim mgtObj As New System.Management.ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim mgtObjIns As System.Management.ManagementObjectCollection = mgtObj.GetInstances()
        Dim Sin As System.Management.ManagementObject
        For Each Sin In mgtObjIns
            ' The first IP-enabled adapter in WMI's enumeration order returns at once, so with
            ' several active adapters the result depends on that order.
            If Sin("IPEnabled") Then
                If isMD5 = True Then
                    Return getmd5(Sin("MacAddress").ToString)
                Else
                    Return Sin("MacAddress").ToString
                End If
            End If
        Next
        ' With no IP-enabled adapter, a fixed fallback string is returned (hashed when isMD5), so
        ' every such machine gets the same value.
        If isMD5 = True Then
            Return getmd5("fffffffffffffffffff")
        Else
            Return "fffffffffffffffffff"
        End If
    End Function

    Private Function getmd5(ByVal sc As String) As String
        Dim RR As String
        Dim M5 As New MD5CryptoServiceProvider
        Dim S() As Byte = M5.ComputeHash(New System.Text.UTF8Encoding().GetBytes(sc))
        RR = ""
        ' MD5 always yields 16 bytes, and Hex drops leading zeros, so single digits are padded:
        ' byte &H0A gives "A", then "a", then "0a".
        For I = 0 To 15
            Dim KK As String = Hex(S(I)).ToLower
            If KK.Length = 1 Then
                KK = "0" & KK
            ElseIf KK.Length = 0 Then
                KK = "00"
            End If
            RR = RR & KK
        Next
        Return RR
    End Function
End Class
