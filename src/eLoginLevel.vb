''' <summary>
''' User, Admin and Author are implicitly numbered 0, 1 and 2, in declared order.
''' </summary>
Enum eLoginLevel
    User
    Admin
    Author
End Enum
