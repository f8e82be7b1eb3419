''' <summary>
''' One channel (program) record of an ALi3612/ALi3516 dump, as Carica_buff_PROG decodes it and
''' ScriviPROG encodes it. The bit fields are UInteger so the shifts up to 31 keep their values.
''' The audio, unknown and name fields are text built with "&amp;=", so they start empty.
''' </summary>
Public Class ALi3612_PROG_node
    Property sat_id As UInteger
    Property tp_id As UInteger
    Property prog_id As UInteger
    Property level As UInteger
    Property preset_flag As UInteger
    Property av_flag As UInteger
    Property ca_mode As UInteger
    Property video_pid As UInteger
    Property pcr_pid As UInteger
    Property prog_number As UInteger
    Property pmt_pid As UInteger
    Property tuner1_valid As UInteger
    Property tuner2_valid As UInteger
    Property h264_flag As UInteger
    Property fav_grp As UInteger
    Property pmt_version As UInteger
    Property service_type As UInteger
    Property audio_channel As UInteger
    Property audio_select As UInteger
    Property user_modified_flag As UInteger
    Property lock_flag As UInteger
    Property skip_flag As UInteger
    Property audio_volume As UInteger
    Property mpeg4_flag As UInteger
    Property nvod_srch_flag As UInteger
    Property signal_type As UInteger
    Property hd_flag As UInteger
    Property mheg5_exist As UInteger
    Property LCN_true As UInteger
    Property LCN As UInt16
    Property fscan_flg As UInteger
    Property reserved As UInteger
    Property country As UInteger
    Property provider_lock As UInteger
    Property subtitle_pid As UInteger
    Property teletext_pid As UInteger
    Property cur_audio As UInteger
    Property sconosciuto_count As Byte
    Property sconosciuto As String = ""
    Property audio_count As Byte
    Property audio_pid As String = ""
    Property audio_type As String = ""
    Property audio_lang As String = ""
    Property name_len As Byte
    Property service_name As String = ""
    Property provider_name_len As Byte
    Property service_provider_name As String = ""
    Property cas_count As Byte
    Property cas_sysid As String = ""
End Class
