''' <summary>
''' User roles by their sys_Roles id (u_role_id). Admin, role 2, may work for any agency; the other
''' roles are held to their own agency (u_cy_id).
''' </summary>
Public Enum UserRoles
    Admin = 2
End Enum
