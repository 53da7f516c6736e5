''' <summary>
''' Holds column definitions for several tables as public arrays, grouped per table by the p6, p7
''' and p8 prefixes. In each group, p6 rows pair a caption with a one-letter code, p7 holds SQL
''' select expressions that match the p6 rows by index, and p8 holds column expressions.
''' </summary>
Module modPesquisa
    Public p6PerfilU(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public p7PerfilU() As String = {"`id_permissao` AS `id_permissao`", "descricao"}
    Public p8PerfilU() As String = {"`id_permissao`", "descricao"}

    Public p6Usuario(,) As String = {{"Código", "D"}, {"Nome", "E"}}
    Public p7Usuario() As String = {"`id` AS `id`", "nome"}
    Public p8Usuario() As String = {"`id`", "nome"}

    Public p6Contato(,) As String = {{"Código", "D"}, {"Nome", "E"}, {"Endereço", "E"}, {"Cidade", "E"}, {"UF", "E"}, {"Email", "E"}, {"Telefone", "E"}, {"Celular", "E"}}
    Public p7Contato() As String = {"id", "nome", "endereco", "cidade", "uf", "email", "telefone", "celular"}
    Public p8Contato() As String = {"id", "nome", "endereco", "cidade", "uf", "email", "telefone", "celular"}

    Public p6Fornec(,) As String = {{"Código", "D"}, {"Nome/Razão Social", "E"}, {"CNPJ", "E"}, {"Endereço", "E"}, {"Cidade", "E"}, {"UF", "E"}, {"Telefone", "E"}, {"Conta Contábil", "E"}}
    Public p7Fornec() As String = {"id", "nome", "cnpj", "endereco", "municipio", "uf", "telefone", "conta_ctb"}
    Public p8Fornec() As String = {"id", "nome", "cnpj", "endereco", "municipio", "uf", "telefone", "conta_ctb"}

    Public p6_planocontas_colunas(,) As String = {{"Conta", "E"}, {"Descrição", "E"}, {"Grau", "D"}, {"Tipo", "E"}, {"Reg", "E"}, {"Soc", "E"}, {"Fis", "E"}, {"Fis2", "E"}}
    ''' <summary>
    ''' The four IF expressions turn flag columns equal to 1 into the text 'S' and any other value
    ''' into 'N'.
    ''' </summary>
    Public p7_planocontas_colunasLista() As String = {"`conta`", "`descricao`", "`grau`", "`tipo`", "IF(regulatoria=1,'S','N')", "IF(societaria=1,'S','N')", "IF(fiscal=1,'S','N')", "IF(fiscal2=1,'S','N')"}
    ''' <summary>
    ''' This list has three entries, not eight, so its indexes do not line up with the caption rows.
    ''' </summary>
    Public p8_planocontas_colunasFiltro() As String = {"`conta`", "`descricao`", "`tipo`"}

End Module
