''' <summary>
''' Declares a public class that has no members of its own here.
''' </summary>
Public Class frmEquipment_Maintain

End Class
