' Exposes a Bekle property on the form that reads and writes kayitTakibi's Bekle value directly,
' keeping no state of its own.
Partial Public Class FrmFolderDef
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property Bekle() As Boolean
        Get
            Return kayitTakibi.Bekle
        End Get
        Set(ByVal value As Boolean)
            kayitTakibi.Bekle = value
        End Set
    End Property
End Class
