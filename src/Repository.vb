' Two lookup editors show activity types: one is a repository item for grid cells and one is a
' standalone editor. Each instance loads the type table when it is created and copies its first
' two columns into a table with an id column and a name column. The id is the stored value and the
' name is displayed.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Public Class Repository
    Public Class Aktiviteler
        Inherits RepositoryItemLookUpEdit
        ''' <summary>
        ''' Field initializers run before the constructor body, so the table is loaded before the
        ''' loop below reads it.
        ''' </summary>
        Dim AktDt As DataTable = (New ObredexKaliteCommon.Obredex.Doc.Enums).AktiviteTypeData()
        Private CId As New LookUpColumnInfo("id", "Id")
        Private CName As New LookUpColumnInfo("Name", "Name")
        Sub New()

            Me.Columns.Add(CId)
            Me.Columns.Add(CName)
            Dim DdDt As New DataTable()
            DdDt.Columns.Add("id", GetType(Integer))
            DdDt.Columns.Add("name", GetType(String))

            ' Columns are copied by position, so the source needs at least two columns, and the
            ' first must convert to Integer or the Add call throws.
            For i As Integer = 0 To AktDt.Rows.Count - 1
                DdDt.Rows.Add(AktDt(i)(0), AktDt(i)(1))
            Next
            Me.DataSource = DdDt
            Me.ValueMember = "id"
            Me.DisplayMember = "name"

        End Sub

    End Class
    Public Class AktivitelerLook
        Inherits LookUpEdit
        ''' <summary>
        ''' The standalone editor does the same work through its Properties object.
        ''' </summary>
        Dim AktDt As DataTable = (New ObredexKaliteCommon.Obredex.Doc.Enums).AktiviteTypeData()
        Private CId As New LookUpColumnInfo("id", "Id")
        Private CName As New LookUpColumnInfo("Name", "Name")
        Sub New()

            Me.Properties.Columns.Add(CId)
            Me.Properties.Columns.Add(CName)
            Dim DdDt As New DataTable()
            DdDt.Columns.Add("id", GetType(Integer))
            DdDt.Columns.Add("name", GetType(String))

            For i As Integer = 0 To AktDt.Rows.Count - 1
                DdDt.Rows.Add(AktDt(i)(0), AktDt(i)(1))
            Next
            Me.Properties.DataSource = DdDt
            Me.Properties.ValueMember = "id"
            Me.Properties.DisplayMember = "name"

        End Sub

    End Class


End Class
