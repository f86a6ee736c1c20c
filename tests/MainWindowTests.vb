Imports System.Reflection.Metadata
Imports System.Reflection.PortableExecutable
Imports Xunit

''' <summary>
''' WPF doesn't run here, so these check the joins that the window rests on: the built program,
''' and the page that its build compiles.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' The full type name, root namespace included; the page's x:Class is expected to leave out
    ''' that namespace, which the check below adds back.
    ''' </summary>
    Private Const Janela As String = "Wpf_ListView.ListViewTest.Test2.ListViewTest"
    Private Shared ReadOnly Programa As String = IO.Path.Combine(AppContext.BaseDirectory, "Wpf_ListView1.exe")
    ''' <summary>
    ''' Loaded once and shared by both tests, so MainWindow.xaml has to be copied next to the test
    ''' output.
    ''' </summary>
    Private Shared ReadOnly Pagina As XElement = XElement.Load(IO.Path.Combine(AppContext.BaseDirectory, "MainWindow.xaml"))
    Private Shared ReadOnly P As XNamespace = "http://schemas.microsoft.com/winfx/2006/xaml/presentation"
    Private Shared ReadOnly X As XNamespace = "http://schemas.microsoft.com/winfx/2006/xaml"

    ''' <summary>The names of the properties that a type of the built program declares.</summary>
    Private Shared Function Propriedades(tipo As String) As List(Of String)
        ' Reads the program's metadata without loading it, so properties can be listed.
        Using pe As New PEReader(IO.File.OpenRead(Programa))
            Dim leitor = pe.GetMetadataReader()
            ' Single fails the test when no type, or more than one, has exactly this dotted name.
            Dim definicao = leitor.TypeDefinitions.Select(Function(h) leitor.GetTypeDefinition(h)).Single(
                Function(t) leitor.GetString(t.Namespace) & "." & leitor.GetString(t.Name) = tipo)
            ' Only properties declared on this type count, not inherited ones.
            Return definicao.GetProperties().Select(Function(h) leitor.GetString(leitor.GetPropertyDefinition(h).Name)).ToList()
        End Using
    End Function

    <Fact>
    Public Sub WindowListsTheCollectionInItsThreeColumns()
        ' The build stores each compiled page as a lower-cased .baml entry in this resource.
        Using recursos As New Resources.ResourceReader(Reflection.Assembly.LoadFrom(Programa).GetManifestResourceStream("Wpf_ListView1.g.resources"))
            Assert.Contains("mainwindow.baml", recursos.Cast(Of DictionaryEntry)().Select(Function(e) CStr(e.Key)))
        End Using
        ' For example, an x:Class of "ListViewTest.Test2.ListViewTest" gives the constant above.
        Assert.Equal(Janela, "Wpf_ListView." & Pagina.Attribute(X + "Class").Value)
        Dim itens = Pagina.Descendants(P + "ListView").Single().@ItemsSource
        ' The comma requires more binding arguments after the path.
        Assert.StartsWith("{Binding FutebolCollection,", itens)
        Assert.Contains("FutebolCollection", Propriedades(Janela))

        Dim colunas = Pagina.Descendants(P + "GridViewColumn")
        ' The headers must appear in exactly this order.
        Assert.Equal({"Time", "Treinador", "Jogador"}, colunas.Select(Function(c) c.@Header))
        Dim dados = Propriedades("Wpf_ListView.ListViewTest.Test2.FutebolDados")
        For Each coluna In colunas
            ' "{Binding Time}" becomes "Time", which FutebolDados must declare; a binding written
            ' as "Path=Time" would not match.
            Assert.Contains(coluna.@DisplayMemberBinding.Replace("{Binding ", "").TrimEnd("}"c), dados)
        Next
    End Sub

    <Fact>
    Public Sub IncluirLinhaIsThePagesOnlyNamedElementAndAButton()
        ' Both x:Name and plain Name count, and Single requires exactly one such element.
        Dim nomeado = Pagina.DescendantsAndSelf().Where(Function(e) e.Attribute(X + "Name") IsNot Nothing OrElse e.@Name IsNot Nothing).Single()
        Assert.Equal(P + "Button", nomeado.Name)
        Assert.Equal("IncluirLinha", nomeado.Attribute(X + "Name").Value)
    End Sub

End Class
