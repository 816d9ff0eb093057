' Holds the mdiChild class, which declares no members of its own here.
Imports SoAudioConf

Public Class mdiChild

End Class
