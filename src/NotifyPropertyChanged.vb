Imports System.ComponentModel
Public MustInherit Class NotifyPropertyChanged
    Implements INotifyPropertyChanged

    'INotifyPropertyChangedの実装
    Public Event PropertyChanged As PropertyChangedEventHandler _
        Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Raises PropertyChanged with the name the caller supplies, so the name must match the
    ''' property for bindings to update.
    ''' </summary>
    Protected Sub OnPropertyChanged(ByVal name As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    ''' <summary>
    ''' Subclasses return the stored validation code for a named field.
    ''' </summary>
    Public MustOverride Function GetErrorNumber(ByVal name As String) As Short

End Class
