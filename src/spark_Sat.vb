''' <summary>
''' Holds one satellite entry. Each tuner setting from lnb to unicable_sat has a second copy with a
''' _2 suffix and the same default value.
''' </summary>
Public Class spark_Sat

    Public Property sat_key() As Integer = 0


    Public Property name() As String = ""

    Public Property longitude() As Integer = 0


    Public Property sat_type() As String = ""


    Public Property tuner_type_idex() As Integer = 0


    Public Property lnb() As String = ""


    ''' <summary>
    ''' Switch settings are stored as text, with "AUTO" here and "OFF" for the others, so code that
    ''' reads them compares strings, not booleans.
    ''' </summary>
    Public Property k22() As String = "AUTO"


    Public Property v12() As String = "OFF"


    Public Property diseqc1_0() As String = "OFF"


    Public Property diseqc1_1() As String = "OFF"


    Public Property power() As String = ""


    Public Property motor() As String = "OFF"


    Public Property UserFreq() As Integer = 0

    Public Property unicable_channel() As Integer = 0

    Public Property unicable_freq() As Integer = 0

    Public Property unicable_sat() As Integer = 0


    ''' <summary>
    ''' Second group of settings. Keep it matching the first group when a setting is added or
    ''' renamed.
    ''' </summary>
    Public Property lnb_2() As String = ""


    Public Property k22_2() As String = "AUTO"


    Public Property v12_2() As String = "OFF"


    Public Property diseqc1_0_2() As String = "OFF"


    Public Property diseqc1_1_2() As String = "OFF"


    Public Property power_2() As String = ""


    Public Property motor_2() As String = "OFF"

    Public Property UserFreq_2() As Integer = 0

    Public Property unicable_channel_2() As Integer = 0

    Public Property unicable_freq_2() As Integer = 0

    Public Property unicable_sat_2() As Integer = 0


End Class
