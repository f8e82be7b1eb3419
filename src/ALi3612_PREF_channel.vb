''' <summary>
''' Ties the sat_id, tp_id and prog_id numbers to an id_gruppo and a description string.
''' </summary>
Public Class ALi3612_PREF_channel
    Property sat_id As UInteger
    Property tp_id As UInteger
    Property prog_id As UInteger
    Property id_gruppo As UInteger
    Property Descr_channel As String
End Class
