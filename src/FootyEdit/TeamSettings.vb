' An empty serializable class that the editing Settings holds twice, once per side.
Namespace FootyEdit
<Serializable> Public Class TeamSettings

End Class
End Namespace
