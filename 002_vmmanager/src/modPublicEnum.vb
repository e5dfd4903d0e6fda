' Declares the shared enums for goods tax types, slip types and machine info types.
Partial Module modPublicEnum


#Region " Enum "


    Enum enumGdsTypeCode
        관부가세_대상 = 1
        관부가세_비대상 = 2
        면세_대상 = 3
        L_법인매장세 = 11
        L_부가세 = 12
        M_부가세 = 22
        M_법인매장세 = 21
        S_부가세 = 32
        S_법인매장세 = 31
        S_개별소비세 = 33
    End Enum

    Enum enumSlipTypeCode
        매출
        매입
        구매발주
        생산의뢰
        생산완료
        반품
        출고
        입금
        출금
        QCAS
        ''' <summary>
        ''' The explicit values 1 and 2 equal the implicit values of 매입 and 구매발주, since members
        ''' count from 0. As numbers, these pairs compare equal.
        ''' </summary>
        SLIP_TYPE_STORAGE_OUT = 1
        SLIP_TYPE_STORAGE_IN = 2
    End Enum


    Enum enumMechinfoTypeCode
        제조사 = 1
        프린터 = 2
    End Enum
#End Region


End Module
