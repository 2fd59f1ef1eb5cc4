''' <summary>
''' The country list that the logins screen offers: the generic record screen set up for the
''' Countries table. Delete removes the country (the table keeps no IsActive flag).
''' </summary>
Public Class Countries
    Inherits LansatoEntityFormSimple

    Public Sub New()
        MyBase.New()
        Title = "Countries"
        DBTableName = "Countries"
        DBKeyColumnName = "Code"
        EntityList.Add(New EntityClass("General", "Code", "Code", EntityClass.ValidationRules.IsNumeric, EntityClass.FieldVisibility.Hide, EntityClass.ControlTypes.TextBox, "MaxID", False))
        EntityList.Add(New EntityClass("General", "Country", "Country", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
    End Sub
End Class
