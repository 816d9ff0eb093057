Namespace ValbeFen
End Namespace
