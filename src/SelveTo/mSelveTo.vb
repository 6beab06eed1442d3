''' <summary>
''' Holds three presence activity texts as public, non-constant fields, so any code can read or
''' reassign them.
''' </summary>
Module mSelveTo
    '
    ' from Microsoft.Lync.Model.Interop.PresenceEnumValue 
    '
    Public LyncActivityBusyPhone As String = "optaget af et opkald"
    Public LyncActivityBusy As String = "optaget"
    Public lyncActivityDND As String = "kun vigtige afbrydelser" 'Nicht stören

End Module
