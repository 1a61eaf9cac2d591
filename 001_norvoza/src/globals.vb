Module globals

  ''' <summary>
  ''' Value of the multiswitch KeyPressed register when no key is pressed.
  ''' </summary>
  Public Enum a_Keys As Byte
    NoKey = 0
  End Enum

  ''' <summary>
  ''' LED blink bit in the tubemeter config register (ConfigRegister.LED_ON).
  ''' </summary>
  Public Const TubemeterRev1LedBlink As Byte = &H4

End Module
