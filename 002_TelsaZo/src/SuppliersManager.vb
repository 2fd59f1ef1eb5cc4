''' <summary>
''' The supplier list: the generic record screen set up for the Suppliers table that the purchase
''' screens read (active suppliers, their payment terms and payable account). Balance starts at 0
''' and is then moved only by bills and payments, so it is shown read-only.
''' </summary>
Public Class SuppliersManager
    Inherits LansatoEntityFormSimple

    Public Sub New()
        MyBase.New()
        Title = "Suppliers"
        DBTableName = "Suppliers"
        DBKeyColumnName = "Code"
        EntityList.Add(New EntityClass("Supplier", "Code", "Code", EntityClass.ValidationRules.IsNumeric, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, "MaxID", False))
        EntityList.Add(New EntityClass("Supplier", "Name", "Name", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        EntityList.Add(New EntityClass("Accounts", "TermsCode", "Payment Terms", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.LookupEdit, Nothing, False))
        EntityList.Add(New EntityClass("Accounts", "PayableAccountCode", "Payment Account", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.LookupEdit, Nothing, False))
        EntityList.Add(New EntityClass("Accounts", "Balance", "Balance", EntityClass.ValidationRules.IsNumeric, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBoxReadOnly, 0, False))
        EntityList.Add(New EntityClass("Supplier", "IsActive", "Active", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Hide, EntityClass.ControlTypes.CheckBox, True, False))
        LookupEditInfoList.Add(New LookupEditDBInfo With {.PopulateForColumnName = "TermsCode", .DBTableName = "Terms", .ValueMember = "Code", .DisplayMember = "Description"})
        LookupEditInfoList.Add(New LookupEditDBInfo With {.PopulateForColumnName = "PayableAccountCode", .DBTableName = "ChartOfAccounts", .ValueMember = "AccountCode", .DisplayMember = "Name"})
    End Sub
End Class
