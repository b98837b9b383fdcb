Namespace libZPlay.INCLUDE

    ''' <summary>
    ''' Audio engine chosen by SEngine (config line 49): 0 plays through libZPlay, as every
    ''' "SEngine = 0" test does; any other value plays through Windows Media Player.
    ''' </summary>
    Public Enum enumSoundEngine
        libZPlay = 0
    End Enum

End Namespace
