''' <summary>
''' 主菜单：菜单项用本库的 MenuItem(OwnerDraw = True)，由它们自己绘制 XP 风格。
''' </summary>
Public Class MainMenu
    Inherits System.Windows.Forms.MainMenu

End Class
