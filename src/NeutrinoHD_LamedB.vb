''' <summary>
''' Plain data holders with auto-implemented properties and no methods: one for satellite entries
''' and two for bouquet channel entries, all starting at zero or empty strings except flags.
''' NeutrinoHD_uBouquets repeats every NeutrinoHD_Bouquets property and adds one url string, so code
''' that copies between them must handle url separately.
''' </summary>
Public Class NeutrinoHD_Satellites
    Property Name As String = String.Empty
    ''' <summary>
    ''' flags starts at 9, unlike every other numeric property in this file, which starts at 0.
    ''' </summary>
    Property flags As Byte = 9
    Property position As Integer = 0
    ''' <summary>
    ''' frequency is unsigned, so negative values can't be stored, while symbol_rate and position
    ''' are signed Integer.
    ''' </summary>
    Property frequency As UInt32 = 0
    Property symbol_rate As Integer = 0
    Property polarization As Byte = 0
    Property fec_inner As Byte = 0
    Property system As Byte = 0
    Property modulation As Byte = 0
    Property bandwidth As Byte = 0
    Property constellation As Byte = 0
    Property transmission_mode As Byte = 0
    Property code_rate_HP As Byte = 0
    Property code_rate_LP As Byte = 0
    Property guard_interval As Byte = 0
    Property hierarchy As Byte = 0
End Class

Public Class NeutrinoHD_Bouquets
    Property name As String = String.Empty
    Property hidden As Byte = 0
    Property locked As Byte = 0
    Property SID As UShort = 0
    Property NomeCanale As String = String.Empty
    Property TID As UShort = 0
    Property NID As UShort = 0
    ''' <summary>
    ''' idBrodcaster is a signed Short while SID, TID and NID are UShort, so IDs above 32767 don't
    ''' fit here.
    ''' </summary>
    Property idBrodcaster As Short = 0
    Property frequency As UInt32 = 0
    Property lock As Byte = 0
End Class

Public Class NeutrinoHD_uBouquets
    Property name As String = String.Empty
    Property hidden As Byte = 0
    Property locked As Byte = 0
    Property SID As UShort = 0
    Property NomeCanale As String = String.Empty
    Property TID As UShort = 0
    Property NID As UShort = 0
    Property idBrodcaster As Short = 0
    Property frequency As UInt32 = 0
    ''' <summary>
    ''' url is the only property this class adds over NeutrinoHD_Bouquets.
    ''' </summary>
    Property url As String = String.Empty
    Property lock As Byte = 0
End Class
