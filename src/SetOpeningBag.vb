''' <summary>
''' SetOpening for bags: the master rows are in CommoBag and each bag's register is
''' stock&lt;Bag&gt;, which BagHandle and stockBag read.
''' </summary>
Public Class SetOpeningBag

    Public Sub New()
        InitializeComponent()
        commoTab = "CommoBag"
    End Sub
End Class
