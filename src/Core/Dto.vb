Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' HospitalBLL.Retrieve fills HospitalDecimal from mhn_decimal with CInt, so a null column
    ''' throws there instead of arriving here as zero.
    ''' </summary>
    Public Class HospitalDto
        Public Property HospitalDecimal As Integer
    End Class

    ' Search criteria handed to a Retrieve call; none are set by the page.
    Public Class Criteria
        Inherits Dictionary(Of String, Object)
    End Class

    ''' <summary>
    ''' One kit production as Save takes it: Quantity kits of ProductMedCode go into OutletCode's
    ''' stock under BatchNo, and each IngredientsList entry not flagged IsRemoved is deducted from
    ''' its own batch. Save walks IngredientsList with no null check, so it must be set, even if
    ''' only to an empty list.
    ''' </summary>
    Public Class MedProductionDto
        Public Property OutletCode As String
        Public Property ProductMedCode As String
        Public Property Quantity As Double
        Public Property BatchNo As String
        ''' <summary>
        ''' Save stores only the date part, so any time of day is dropped.
        ''' </summary>
        Public Property ExpiryDate As Date
        Public Property Mrp As Double
        Public Property MrpType As String
        Public Property ProductRate As Double
        Public Property UserCode As String
        Public Property MedProMH_Code As String
        Public Property IngredientsList As List(Of MedIngredientsDto)
    End Class

    ''' <summary>
    ''' One batch of one ingredient. Its stock fields mirror the columns GetProductIngredients
    ''' returns, and Save writes them to production_ingredient.
    ''' </summary>
    Public Class MedIngredientsDto
        Public Property IngredientMedCode As String
        Public Property BatchNo As String
        Public Property ExpiryDate As Date
        Public Property Quantity As Double
        Public Property Rate As Double
        Public Property Mrp As Double
        Public Property MrpType As String
        Public Property DocNo As String
        Public Property DocType As String
        Public Property DocDate As Date
        Public Property ItscSlno As String
        Public Property SupplierCode As String
        Public Property TaxCode As String
        Public Property PurchaseType As String
        Public Property Strip As String
        Public Property Pack As String
        Public Property MedInc_MH_Code As String
        ''' <summary>
        ''' Of the three flags, Save reads only IsRemoved, and it skips such entries entirely.
        ''' </summary>
        Public Property IsSaved As Boolean
        Public Property IsEdited As Boolean
        Public Property IsRemoved As Boolean
    End Class

End Namespace
