Imports System.ComponentModel
Namespace batches
''' <summary>
''' The interface members batchHelper declares, done as TALROTOHelper does them.
''' </summary>
Partial Public Class batchHelper

    Friend Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Friend Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' MemberwiseClone is shallow: the copy shares ConnCls with the original.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Return MemberwiseClone()
    End Function

    ''' <summary>
    ''' Disposes the ConnCls the caller assigned; a second call does nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If Not IsNothing(ConnCls) Then ConnCls.Dispose()
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
End Namespace
