''' <summary>
''' Inputs of GebhardtClass.GetTransmission: one fan's belt drive, in the terms of the library's
''' Flachriementrieb.
''' </summary>
Public Structure inputBelt
    Public A_MIN As Double
    Public A_V As Double
    Public B_V As Double
    Public C_DYN_V As Double
    Public C_V As Double
    Public C_2SOLL As Double
    Public D_M_MAX As Double
    Public DL_V As Double
    Public DW_V As Double
    Public DREH_TOLERANZ As Double
    Public EXP_P As Double
    Public FP_MIN As Double
    Public FQMAX As Double
    Public G_R_V As Double
    Public G_W_V As Double
    Public L10_H_MIN As Double
    Public LR_ANORD As String
    Public MIN_ANTR As Double
    Public N_V_ZUL As Double
    Public N_V As Double
    Public NMOT As Double
    Public P_W_ZUL As Double
    Public P_W As Double
    Public PMOT As Double
    Public WELLD As Double
    Public VERSION As String
End Structure

''' <summary>
''' Inputs of GebhardtClass.SearchFan: air volume (m3/h), static pressure (Pa), fan type and
''' execution.
''' </summary>
Public Structure inputFan
    Public volume As Double
    Public pressure As Double
    Public temp As Double
    Public type As Integer
    Public exec As Integer
    Public manufacturer As Integer
End Structure
