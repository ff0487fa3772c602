''' <summary>
''' Explicit values fix each member's integer, so reordering or inserting members does not
''' renumber existing ones.
''' </summary>
Friend Enum TitleFormat As Integer
    MP3_Standard = 0
    MP3_TA = 1
    MP3_IDTag = 2
    MP3G_Standard = 3
    MP3G_Baltimore = 4
    MP3G_DTA = 5
    MP3G_ATD = 6
    KMA_File = 7
    MP3G_D_AT = 8
    MP3G_TAD = 9
    TitleOnly = 10
    iTunes = 11
End Enum
