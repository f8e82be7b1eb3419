''' <summary>
''' Holds one record's fields as settable auto-properties, with no validation or conversion of its
''' own. The integer widths differ by field: sat_id, tp_id, frq, guard_interval, FFT, modulation,
''' bandwidth, t_s_id and network_id are UInteger, while most flags and version fields are UInt16
''' and cannot hold values above 65535. Only pilot and roll_off are signed and start at -1, and
''' every other numeric property starts at zero.
''' </summary>
Public Class ALi3612_TP_node
    Property sat_id As UInteger
    Property tp_id As UInteger
    Property frq As UInteger
    Property sym As UInt16
    Property pol As UInt16
    Property FEC_inner As UInt16
    Property universal_22k_option As UInt16
    Property Big5_indicator As UInt16
    Property inverse As UInt16
    Property band_type As UInt16
    Property ft_type As UInt16
    Property tp_t2_s2 As UInt16
    Property selected_flag As UInt16
    Property reserved1 As UInt16
    Property guard_interval As UInteger
    Property FFT As UInteger
    Property modulation As UInteger
    Property bandwidth As UInteger
    Property sdt_ver As UInt16
    Property pat_ver As UInt16
    Property nit_ver As UInt16
    Property reserved3 As UInt16
    Property preset_flag As UInt16
    Property usage_status As UInt16
    Property nit_pid As UInt16
    Property t_s_id As UInteger
    Property network_id As UInteger
    ''' <summary>
    ''' The record has no pilot or roll-off, so they stay -1: the empty entry of their tables.
    ''' </summary>
    Property pilot As Integer = -1
    Property roll_off As Integer = -1

End Class
