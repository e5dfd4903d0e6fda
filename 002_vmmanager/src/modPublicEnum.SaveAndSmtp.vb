' Enumerations for save mode and mail settings, with fixed explicit integer values.
Imports C1.Win.C1FlexGrid

Partial Public Module modPublicEnum
    Public Enum EnumSaveType
        TypeNewSave = 1
        TypeUpdateSave = 2
    End Enum
    ''' <summary>
    ''' None is zero, so an unassigned field of this type reads as None.
    ''' </summary>
    Public Enum enumAUTHENTICATION_TYPE
        None = 0
        STARTTLS = 1
        SSLTLS = 2
    End Enum
    Public Enum enumSMTP_SECURITY_TYPE
        None = 0
        NormalPassword = 1
        CryptographPass = 2
        KerberosGSSAPI = 3
        NTLM = 4
    End Enum
End Module
