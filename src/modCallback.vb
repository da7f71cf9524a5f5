''' <summary>
''' Delegate type taking a number, a name and a menu-enabled flag, returning Boolean.
''' </summary>
Public Delegate Function Callback(p_no As Byte, p_name As String, p_menuEnabled As Boolean) As Boolean
