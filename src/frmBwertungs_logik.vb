' Code side of the designer-built form; it adds no members.
Friend Class frmBwertungs_logik

End Class
