' Action codes that the forms pass to mdlMain.CheckPermission under their own names; each
' has the value of the matching mdlMain.PermissionAction.
Public Enum Operation
    NewRec = 1
    EdtRec = 2
End Enum

Public Enum DBOperation
    Add = 1
    Modify = 2
End Enum

Public Enum ActionEnum
    Add = 1
    Edit = 2
End Enum

Public Enum Access
    Add = 1
    Edit = 2
End Enum

Public Enum AccessPermission
    Modify = 2
End Enum

Public Enum FormPermissionEnum
    UpdatePrmsn = 2
End Enum

Public Enum Permission
    Cancel = 4
End Enum

' Windows guarded by a permission that no user group lists, so only ADMIN passes.
Public Enum frmPermissionEnum
    frmUserGroup = 0
End Enum

' Rows affected by a save of one record.
Public Enum ExecutionResult
    Completed = 1
End Enum
