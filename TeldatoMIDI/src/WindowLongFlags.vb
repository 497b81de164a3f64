''' <summary>
''' The indexes of the window data that GetWindowLong and SetWindowLong read and write.
''' </summary>
Public Enum WindowLongFlags As Integer
    GWL_EXSTYLE = -20
    GWLP_HINSTANCE = -6
    GWLP_HWNDPARENT = -8
    GWL_ID = -12
    GWL_STYLE = -16
    GWL_USERDATA = -21
    GWL_WNDPROC = -4
End Enum
