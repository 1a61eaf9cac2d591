Module globals

  ''' <summary>
  ''' Value of the multiswitch KeyPressed register when no key is pressed.
  ''' </summary>
  Public Enum a_Keys As Byte
    NoKey = 0
  End Enum

  ''' <summary>
  ''' LED blink bit in the tubemeter config register.
  ''' </summary>
  Public Const TubemeterRev1LedBlink As Byte = myTranslationClasses.tubemeter_Rev1.ConfigRegister.LED_ON

End Module
