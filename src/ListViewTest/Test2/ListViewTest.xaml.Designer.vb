Namespace ListViewTest.Test2

    '''<summary>
    '''ListViewTest
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("PresentationBuildTasks", "4.0.0.0"), _
     Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class ListViewTest
        Inherits System.Windows.Window
        Implements System.Windows.Markup.IComponentConnector

        Friend WithEvents IncluirLinha As System.Windows.Controls.Button

        Private _contentLoaded As Boolean

        '''<summary>
        '''InitializeComponent
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub InitializeComponent() Implements System.Windows.Markup.IComponentConnector.InitializeComponent
            If _contentLoaded Then
                Return
            End If
            _contentLoaded = True
            Dim resourceLocater As System.Uri = New System.Uri("/Wpf_ListView1;component/mainwindow.xaml", System.UriKind.Relative)

            System.Windows.Application.LoadComponent(Me, resourceLocater)
        End Sub

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never), _
         System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Connect(ByVal connectionId As Integer, ByVal target As Object) Implements System.Windows.Markup.IComponentConnector.Connect
            If (connectionId = 1) Then
                Me.IncluirLinha = CType(target, System.Windows.Controls.Button)
                Return
            End If
            Me._contentLoaded = True
        End Sub
    End Class
End Namespace
