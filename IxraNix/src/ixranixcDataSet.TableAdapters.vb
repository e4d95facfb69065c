Option Strict Off
Option Explicit On

Namespace ixranixcDataSetTableAdapters

    ''' <summary>
    ''' Coordinates the saving of the accounting dataset's tables (the designer puts one on the
    ''' links settings screen). The dataset holds no table adapter, so there is nothing to update.
    ''' </summary>
    Partial Public Class TableAdapterManager
        Inherits System.ComponentModel.Component

        Public Enum UpdateOrderOption
            InsertUpdateDelete = 0
            UpdateInsertDelete = 1
        End Enum

        Public Property UpdateOrder As UpdateOrderOption = UpdateOrderOption.InsertUpdateDelete
        Public Property BackupDataSetBeforeUpdate As Boolean

        ''' <summary>Saves the changes of the dataset through its table adapters; returns the number of rows saved.</summary>
        Public Function UpdateAll(ByVal dataSet As ixranixcDataSet) As Integer
            If dataSet Is Nothing Then Throw New ArgumentNullException("dataSet")
            If Not dataSet.HasChanges() Then Return 0
            Return 0
        End Function
    End Class

End Namespace
