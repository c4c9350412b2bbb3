' Part of the host API stand-in (see Dexterity.vbproj): the members App-forms' files use that the
' common part lacks. GPTableFields and GPViews.Datasets stand in for the host's table-and-field
' catalogue: they list the dictionaries and tables this stand-in holds.
Imports System.Data
Imports System.Reflection

Namespace GPViews.Datasets
    ''' <summary>The products (dictionaries) installed in the host: cnt_id, Database_Name.</summary>
    Public Class ProductDataset
        Inherits DataSet
        Public Sub New()
            Dim t = Tables.Add("Products")
            t.Columns.Add("cnt_id", GetType(Integer))
            t.Columns.Add("Database_Name", GetType(String))
        End Sub
    End Class

    ''' <summary>A product's tables: technical name, display name, physical name, series, product id.</summary>
    Public Class TableDataset
        Inherits DataSet
        Public Sub New()
            Dim t = Tables.Add("Tables")
            For Each c In {"TableTechnicalName", "TableDisplayName", "TablePhysicalName", "Series", "ProductId"}
                t.Columns.Add(c, GetType(String))
            Next
        End Sub
    End Class

    ''' <summary>A product's fields: table technical name, field name, display name, data type, product id.</summary>
    Public Class FieldDataset
        Inherits DataSet
        Public Sub New()
            Dim t = Tables.Add("Fields")
            For Each c In {"TableTechnicalName", "FieldName", "FieldDisplayName", "DataType", "ProductId"}
                t.Columns.Add(c, GetType(String))
            Next
        End Sub
    End Class
End Namespace

Namespace Microsoft.Dexterity.Applications.GPTableFields
    Public NotInheritable Class Products
        Private Sub New()
        End Sub

        Public Class ParamHandler
            Public ReadOnly Products As New List(Of Integer)
        End Class

        Public Shared ReadOnly productsParamHandler As New ParamHandler

        ''' <summary>The dictionaries of this stand-in in a fixed order; Dynamics is product 0.</summary>
        Friend Shared Function Dictionaries() As List(Of Type)
            Dim list = GetType(Dynamics).Assembly.GetTypes().Where(Function(t) t.Namespace = "Microsoft.Dexterity.Applications" AndAlso t.GetProperty("Forms", BindingFlags.Public Or BindingFlags.Static) IsNot Nothing).OrderBy(Function(t) If(t Is GetType(Dynamics), "", t.Name)).ToList()
            Return list
        End Function

        Public Shared Function GetProducts() As GPViews.Datasets.ProductDataset
            Dim ds As New GPViews.Datasets.ProductDataset
            Dim all = Dictionaries()
            For i = 0 To all.Count - 1
                If productsParamHandler.Products.Count = 0 OrElse productsParamHandler.Products.Contains(i) Then
                    ds.Tables(0).Rows.Add(i, all(i).Name)
                End If
            Next
            Return ds
        End Function
    End Class

    Public NotInheritable Class TablesFields
        Private Sub New()
        End Sub

        Public Shared dsTables As New GPViews.Datasets.TableDataset
        Public Shared dsFields As New GPViews.Datasets.FieldDataset

        ''' <summary>Fills dsTables and dsFields with the tables of product productId and their fields.</summary>
        Public Shared Sub ExtractGPInfo(productId As Integer, mode As String)
            dsTables = New GPViews.Datasets.TableDataset
            dsFields = New GPViews.Datasets.FieldDataset
            Dim all = Products.Dictionaries()
            If productId < 0 OrElse productId >= all.Count Then Return
            Dim ns = "Microsoft.Dexterity.Applications." & all(productId).Name & "Dictionary"
            For Each t In GetType(Dynamics).Assembly.GetTypes().Where(Function(x) x.Namespace = ns AndAlso x.Name.EndsWith("Table") AndAlso x.IsClass).OrderBy(Function(x) x.Name)
                Dim name = t.Name.Substring(0, t.Name.Length - "Table".Length)
                dsTables.Tables(0).Rows.Add(name, name, name, "", productId.ToString)
                For Each p In t.GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                    dsFields.Tables(0).Rows.Add(name, p.Name, p.Name, p.PropertyType.Name, productId.ToString)
                Next
            Next
        End Sub
    End Class
End Namespace
