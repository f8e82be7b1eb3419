''' <summary>
''' Holds one satellite record as plain auto-properties with no logic: an id, two parallel groups of
''' LNB, DiSEqC and positioner settings, and a name, none of them checked or kept consistent here.
''' </summary>
Public Class ALi3612_SAT_node
    ''' <summary>
    ''' sat_id is the only 32-bit property; every other numeric one is 16-bit or a byte.
    ''' </summary>
    Property sat_id As UInteger
    ''' <summary>
    ''' sat_orbit is unsigned 16-bit, limited to 0 to 65535.
    ''' </summary>
    Property sat_orbit As UInt16
    Property selected_flag As UInt16
    Property tuner1_valid As UInt16
    Property tuner2_valid As UInt16
    Property reserve_1 As UInt16
    ' Sat_node_1
    Property lnb_power As Byte
    Property lnb_type As Byte
    Property pol As Byte
    Property k22 As Byte
    Property v12 As Byte
    Property toneburst As Byte
    Property reserve_2 As Byte
    ''' <summary>
    ''' lnb_low and lnb_high are 16-bit, so neither can exceed 65535.
    ''' </summary>
    Property lnb_low As UInt16

    Property lnb_high As UInt16
    Property DiSEqC_type As Byte
    Property DiSEqC_port As Byte
    Property DiSEqC11_type As Byte
    Property DiSEqC11_port As Byte
    '--------------------------------
    Property positioner_type As UInt16
    Property position As UInt16
    Property reserve_3 As UInt16
    ' Sat_node_2
    Property lnb_power_2 As Byte
    Property lnb_type_2 As Byte
    Property pol_2 As Byte
    Property k22_2 As Byte
    Property v12_2 As Byte
    Property toneburst_2 As Byte
    Property reserve_1_2 As Byte
    Property lnb_low_2 As UInt16

    Property lnb_high_2 As UInt16
    Property DiSEqC_type_2 As Byte
    Property DiSEqC_port_2 As Byte
    Property DiSEqC11_type_2 As Byte
    Property DiSEqC11_port_2 As Byte
    '--------------------------------
    Property positioner_type_2 As UInt16
    Property position_2 As UInt16
    Property reserve_2_2 As UInt16
    '--------------------------------
    Property name_len As UInt16
    Property sat_name As String
End Class
