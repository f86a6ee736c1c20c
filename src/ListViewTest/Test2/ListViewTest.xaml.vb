' Backs a window listing football rows from one observable collection: the constructor seeds three
' rows, FutebolCollection exposes that same instance, and the button handler appends a placeholder
' row, which the collection reports to any binding.
Imports System.Windows

Namespace ListViewTest.Test2
Public Class ListViewTest

    Dim _FutebolCollection As New Collections.ObjectModel.ObservableCollection(Of FutebolDados)()

    Private Sub IncluirLinha_Click(sender As Object, e As RoutedEventArgs) Handles IncluirLinha.Click
        With _FutebolCollection
            .Add(
                New FutebolDados With _
                    {
                        .Time = "Um novo time",
                        .Treinador = "Um novo treinador",
                        .Jogador = "Um novo jogador"
                    })
        End With
    End Sub

    ''' <summary>
    ''' Rows are added before InitializeComponent, so they already exist when the markup loads.
    ''' </summary>
    Public Sub New()

        With _FutebolCollection
            .Add(New FutebolDados() With {.Time = "Flamento", .Treinador = "Andrade", .Jogador = "Adriano"})
            .Add(New FutebolDados() With {.Time = "Santos", .Treinador = "Dorival", .Jogador = "Robinho"})
            .Add(New FutebolDados() With {.Time = "Palmeiras", .Treinador = "Felipão", .Jogador = "Kleber"})
        End With

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Public ReadOnly Property FutebolCollection As Collections.ObjectModel.ObservableCollection(Of FutebolDados)
        Get
            Return _FutebolCollection
        End Get
    End Property

End Class

''' <summary>
''' Has no change notification, so later edits to a row's properties are not reported; only
''' additions to the collection are.
''' </summary>
Public Class FutebolDados
    Public Property Time As String
    Public Property Treinador As String
    Public Property Jogador As String
End Class
End Namespace
