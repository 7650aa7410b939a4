Partial Class TextSMSEditingControl
    Inherits cellBaseControl
End Class
