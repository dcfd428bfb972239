SET NOCOUNT ON;

IF OBJECT_ID('dbo.mister_produtos', 'U') IS NULL
CREATE TABLE mister_produtos (
    sku INT NOT NULL PRIMARY KEY,
    codigo_barras NVARCHAR(60) NULL,
    nome_produto NVARCHAR(200) NULL,
    preco DECIMAL(12,2) NOT NULL DEFAULT 0,
    tipo_produto INT NOT NULL DEFAULT 2,
    id_departamento INT NOT NULL DEFAULT 0,
    categoria NVARCHAR(100) NULL,
    permite_qtd_adicional INT NOT NULL DEFAULT 0,
    permite_adicionais INT NOT NULL DEFAULT 0,
    adicional_obrigatorio INT NOT NULL DEFAULT 0,
    requer_selecao_adicional INT NOT NULL DEFAULT 0,
    ordem INT NOT NULL DEFAULT 0,
    envia_pedido_cozinha INT NOT NULL DEFAULT 0,
    valor_extra_adicionais_qtd INT NOT NULL DEFAULT 0,
    valor_extra_adicionais_valor DECIMAL(12,2) NOT NULL DEFAULT 0,
    nao_cobra_adicionais_principal INT NOT NULL DEFAULT 0,
    calcula_taxa_servico INT NOT NULL DEFAULT 0,
    valor_taxa_servico DECIMAL(12,2) NOT NULL DEFAULT 0,
    ids_departamento_item_adicional NVARCHAR(400) NULL,
    permite_meio_meio INT NOT NULL DEFAULT 0,
    ncm VARCHAR(10) NULL,
    estoque DECIMAL(12,3) NOT NULL DEFAULT 0,
    disponivel INT NOT NULL DEFAULT 1,
    data_ultima_atualizacao DATETIME NULL
);

IF OBJECT_ID('dbo.mister_pedidos_mesas_comandas', 'U') IS NULL
CREATE TABLE mister_pedidos_mesas_comandas (
    id_pedido INT IDENTITY(1,1) PRIMARY KEY,
    id_controle INT NOT NULL,
    numero_mesa_comanda INT NOT NULL,
    item INT NOT NULL,
    sku_produto INT NOT NULL,
    ean_produto VARCHAR(60) NULL,
    qtd DECIMAL(12,3) NOT NULL,
    preco_produto DECIMAL(12,2) NOT NULL,
    status INT NOT NULL DEFAULT 1,
    id_garcom INT NULL,
    garcom_atendimento NVARCHAR(100) NULL,
    data_pedido DATETIME NOT NULL,
    descricao_adicional NVARCHAR(400) NULL,
    paga_taxa_servico INT NULL,
    taxa_servico DECIMAL(12,2) NULL,
    valor_taxa_servico DECIMAL(12,2) NULL,
    envia_pedido_cozinha INT NULL,
    para_viagem INT NULL,
    tipo_fechamento_tp VARCHAR(2) NULL,
    data_fechamento DATETIME NULL,
    data_pagamento DATETIME NULL,
    data_exclusao DATETIME NULL,
    data_uniao_mc DATETIME NULL,
    numero_mc_anterior_uniao INT NULL,
    numero_controle_anterior_mc INT NULL,
    desconto_rateado DECIMAL(12,2) NULL,
    id_movimento INT NULL,
    status_integrado INT NULL,
    data_ultima_integracao DATETIME NULL
);

IF OBJECT_ID('dbo.delivery_pedidos', 'U') IS NULL
CREATE TABLE delivery_pedidos (
    id_pedido_delivery INT IDENTITY(1,1) PRIMARY KEY,
    id_cliente INT NULL,
    valor_taxa_entrega DECIMAL(12,2) NULL,
    data_pedido DATETIME NULL,
    status_pedido INT NULL,
    ponto_referencia NVARCHAR(400) NULL,
    valor_troco_solicitado DECIMAL(12,2) NULL,
    id_entregador INT NULL,
    balcao BIT NULL,
    forma_pagamento NVARCHAR(100) NULL,
    status_concluido INT NULL,
    data_entrega_programada VARCHAR(10) NULL,
    hora_entrega_programada VARCHAR(8) NULL,
    data_registro_pedido_bd DATETIME NULL,
    status_entrega VARCHAR(20) NULL,
    desconto DECIMAL(12,2) NULL,
    id_operador_caixa INT NULL,
    id_abertura_fechamento_caixa INT NULL,
    id_bandeira_pagamento INT NULL,
    nome_bandeira_pagamento NVARCHAR(100) NULL,
    id_movimento INT NULL,
    id_parceiro_desconto INT NULL,
    codigo_parceiro_desconto NVARCHAR(60) NULL,
    telefone_impressao NVARCHAR(40) NULL,
    ultima_data_alteracao DATETIME NULL,
    data_exclusao DATETIME NULL,
    data_concluido DATETIME NULL,
    data_pagamento DATETIME NULL,
    data_saida_entrega DATETIME NULL,
    data_chegada_entrega DATETIME NULL,
    data_estorno_entrega_delivery DATETIME NULL,
    id_gerente_estorno_entrega_delivery INT NULL,
    data_alteracao_status_estorno_pagamento DATETIME NULL,
    id_gerente_estorno INT NULL
);

IF OBJECT_ID('dbo.delivery_pedidos_itens', 'U') IS NULL
CREATE TABLE delivery_pedidos_itens (
    id_pedido_delivery INT NOT NULL,
    item INT NOT NULL,
    id_sku INT NULL,
    codigo_ean VARCHAR(60) NULL,
    preco DECIMAL(12,2) NULL,
    qtd DECIMAL(12,3) NULL,
    status INT NULL,
    descricao_adicional NVARCHAR(400) NULL,
    para_viagem INT NULL,
    id_operador_caixa INT NULL,
    id_abertura_fechamento_caixa INT NULL,
    id_movimento INT NULL,
    status_integrado INT NULL,
    data_ultima_integracao DATETIME NULL,
    PRIMARY KEY (id_pedido_delivery, item)
);

IF OBJECT_ID('dbo.delivery_clientes', 'U') IS NULL
CREATE TABLE delivery_clientes (
    id_cliente_delivery INT IDENTITY(1,1) PRIMARY KEY,
    nome NVARCHAR(200) NULL,
    telefone NVARCHAR(40) NULL,
    telefone2 NVARCHAR(40) NULL,
    telefone3 NVARCHAR(40) NULL,
    telefone4 NVARCHAR(40) NULL,
    telefone5 NVARCHAR(40) NULL,
    telefone6 NVARCHAR(40) NULL,
    endereco NVARCHAR(400) NULL,
    numero NVARCHAR(20) NULL,
    cep NVARCHAR(20) NULL,
    id_bairro INT NULL,
    id_cidade INT NULL,
    ponto_referencia NVARCHAR(400) NULL,
    email NVARCHAR(200) NULL,
    obs NVARCHAR(400) NULL,
    cpf NVARCHAR(20) NULL,
    status INT NULL,
    delivery_codigo_cliente NVARCHAR(60) NULL,
    data_cadastro DATETIME NULL,
    ultima_data_alteracao DATETIME NULL,
    data_exclusao DATETIME NULL
);

IF OBJECT_ID('dbo.delivery_bairros', 'U') IS NULL
CREATE TABLE delivery_bairros (
    IdBairro INT IDENTITY(1,1) PRIMARY KEY,
    IdCidade INT NULL,
    NomeBairro NVARCHAR(200) NULL,
    PrecoDelivery DECIMAL(12,2) NULL,
    Status BIT NULL,
    DataExclusao DATETIME NULL,
    DataUltimaAlteracao DATETIME NULL
);

IF OBJECT_ID('dbo.delivery_cidades', 'U') IS NULL
CREATE TABLE delivery_cidades (
    IdCidade INT IDENTITY(1,1) PRIMARY KEY,
    Cidade NVARCHAR(200) NULL
);

IF OBJECT_ID('dbo.mister_pedidos_adicionais', 'U') IS NULL
CREATE TABLE mister_pedidos_adicionais (
    id_pedido_adicional INT IDENTITY(1,1) PRIMARY KEY,
    id_pedido INT NULL,
    tipo_pedido VARCHAR(2) NULL,
    id_adicional INT NULL,
    qtd INT NULL,
    preco_adicional DECIMAL(12,2) NULL,
    status INT NULL,
    ean VARCHAR(60) NULL,
    sku INT NULL,
    data_cadastro DATETIME NULL,
    sequencia_item_principal INT NULL,
    sku_item_principal INT NULL,
    id_movimento INT NULL,
    controle_mc INT NULL
);

IF OBJECT_ID('dbo.mister_pedidos_finalizadoras_pagamento', 'U') IS NULL
CREATE TABLE mister_pedidos_finalizadoras_pagamento (
    id_pagamento_finalizado INT IDENTITY(1,1) PRIMARY KEY,
    id_registro INT NULL,
    id_controle INT NULL,
    numero_mesa_comanda INT NULL,
    finalizadora_pagamento_nome NVARCHAR(100) NULL,
    data_pagamento DATETIME NULL,
    taxa_entrega DECIMAL(12,2) NULL,
    valor_liquido_total_pago DECIMAL(12,2) NULL,
    troco DECIMAL(12,2) NULL,
    valor_pago_finalizadora DECIMAL(12,2) NULL,
    valor_desconto DECIMAL(12,2) NULL,
    total_valor_taxa_servico DECIMAL(12,2) NULL,
    id_pedido INT NULL,
    id_cliente INT NULL,
    id_cliente_fidelidade INT NULL,
    id_abertura_operador INT NULL,
    codigo_operador INT NULL,
    id_bandeira INT NULL,
    nome_bandeira NVARCHAR(100) NULL,
    id_movimento INT NULL,
    id_parceiro_desconto INT NULL,
    codigo_parceiro_desconto NVARCHAR(60) NULL,
    tp_pedido VARCHAR(2) NULL,
    pagamento_origem_fidelidade INT NULL,
    id_registro_pagamento_finalidade_originou_este_pagamento INT NULL,
    pagamento_fidelidade_confirmado INT NULL,
    data_pagamento_fidelidade_confirmado DATETIME NULL,
    id_registro_pagamento_fidelidade INT NULL,
    status_integrado INT NULL,
    data_ultima_integracao DATETIME NULL
);

IF OBJECT_ID('dbo.mister_pedidos_finalizadoras', 'U') IS NULL
CREATE TABLE mister_pedidos_finalizadoras (
    id_pedido_finalizadora_pagamento INT IDENTITY(1,1) PRIMARY KEY,
    id_pedido INT NULL
);

IF OBJECT_ID('dbo.mister_pagamentos_excluidos', 'U') IS NULL
CREATE TABLE mister_pagamentos_excluidos (
    id_pagamento_excluido INT IDENTITY(1,1) PRIMARY KEY,
    pagamento NVARCHAR(MAX) NULL,
    data_exclusao DATETIME NULL,
    id_gerente INT NULL,
    status_integrado INT NULL,
    data_ultima_integracao DATETIME NULL
);

IF OBJECT_ID('dbo.mister_delivery_itens_excluidos_pedido', 'U') IS NULL
CREATE TABLE mister_delivery_itens_excluidos_pedido (
    id_pedido INT NULL,
    item INT NULL,
    sku INT NULL,
    ean VARCHAR(60) NULL,
    qtd DECIMAL(12,3) NULL,
    preco DECIMAL(12,2) NULL,
    data_exclusao DATETIME NULL,
    id_movimento INT NULL,
    status_integrado INT NULL,
    data_ultima_integracao DATETIME NULL
);

IF OBJECT_ID('dbo.mister_gerentes', 'U') IS NULL
CREATE TABLE mister_gerentes (
    id_gerente INT IDENTITY(1,1) PRIMARY KEY,
    nome NVARCHAR(200) NULL,
    senha_gerente NVARCHAR(100) NULL,
    perfil NVARCHAR(40) NULL,
    data_cadastro DATETIME NULL,
    status BIT NULL,
    data_alteracao DATETIME NULL,
    data_exclusao DATETIME NULL
);

IF OBJECT_ID('dbo.mister_garcons', 'U') IS NULL
CREATE TABLE mister_garcons (
    codigo_garcom INT IDENTITY(1,1) PRIMARY KEY,
    nome_garcom NVARCHAR(200) NULL,
    status INT NULL,
    data_cadastro DATETIME NULL,
    data_exclusao DATETIME NULL,
    mobile_ativo BIT NULL,
    mobile_senha NVARCHAR(100) NULL,
    mobile_data_ativo DATETIME NULL
);

IF OBJECT_ID('dbo.mister_entregadores', 'U') IS NULL
CREATE TABLE mister_entregadores (
    id_entregador INT IDENTITY(1,1) PRIMARY KEY,
    entregador NVARCHAR(200) NULL,
    telefone NVARCHAR(40) NULL,
    data_cadastro DATETIME NULL,
    status INT NULL
);

IF OBJECT_ID('dbo.mister_bandeiras_cartao_pagamento', 'U') IS NULL
CREATE TABLE mister_bandeiras_cartao_pagamento (
    id_bandeira INT NOT NULL PRIMARY KEY,
    nome_bandeira NVARCHAR(100) NULL,
    Status BIT NULL
);

IF NOT EXISTS (SELECT 1 FROM mister_bandeiras_cartao_pagamento)
INSERT INTO mister_bandeiras_cartao_pagamento (id_bandeira, nome_bandeira, Status) VALUES (1, 'VISA', 1), (2, 'MASTERCARD', 1), (3, 'ELO', 1), (4, 'AMEX', 1), (5, 'HIPERCARD', 1);

IF OBJECT_ID('dbo.mister_parceiros_desconto', 'U') IS NULL
CREATE TABLE mister_parceiros_desconto (
    id_parceiro INT IDENTITY(1,1) PRIMARY KEY,
    nome_parceiro NVARCHAR(200) NULL,
    data_cadastro DATETIME NULL,
    status BIT NULL,
    ultima_data_alteracao DATETIME NULL
);

IF OBJECT_ID('dbo.mister_parceiros_desconto_gerados', 'U') IS NULL
CREATE TABLE mister_parceiros_desconto_gerados (
    id_desconto INT IDENTITY(1,1) PRIMARY KEY,
    id_parceiro INT NULL,
    valor_desconto NVARCHAR(20) NULL,
    codigo NVARCHAR(60) NULL,
    data_validade DATETIME NULL,
    status BIT NULL,
    data_geracao DATETIME NULL,
    data_exclusao DATETIME NULL
);

IF OBJECT_ID('dbo.mister_cupom_fiscais_emitidos', 'U') IS NULL
CREATE TABLE mister_cupom_fiscais_emitidos (
    id_pedido INT NULL,
    cupom_fiscal INT NULL,
    id_controle INT NULL,
    cnpj_cpf VARCHAR(20) NULL,
    data_emissao DATETIME NULL,
    total_cupom DECIMAL(12,2) NULL,
    tipo_cupom VARCHAR(10) NULL,
    cupom_cancelado INT NOT NULL DEFAULT 0,
    data_cancelado DATETIME NULL
);

IF OBJECT_ID('dbo.mister_sangrias', 'U') IS NULL
CREATE TABLE mister_sangrias (
    IdSangria INT IDENTITY(1,1) PRIMARY KEY,
    IdOperador INT NULL,
    Motivo NVARCHAR(400) NULL,
    Valor DECIMAL(12,2) NULL,
    NomePC NVARCHAR(100) NULL,
    Data DATETIME NULL,
    idAberturaFechamento INT NULL
);

IF OBJECT_ID('dbo.CuponsSatFiscal', 'U') IS NULL
CREATE TABLE CuponsSatFiscal (
    IdRegistro INT IDENTITY(1,1) PRIMARY KEY,
    Cupom INT NULL,
    Sessao NVARCHAR(20) NULL,
    Status NVARCHAR(10) NULL,
    LiteralStatus NVARCHAR(400) NULL,
    Chave NVARCHAR(60) NULL,
    CPFCNPJ NVARCHAR(20) NULL,
    Equipamento NVARCHAR(60) NULL,
    NumeroSerieEquipamentoSat NVARCHAR(60) NULL,
    DataHoraTimeStamp VARCHAR(14) NULL,
    DataCFeFormatada VARCHAR(19) NULL,
    CupomCriptografado NVARCHAR(MAX) NULL,
    CupomDecriptografado NVARCHAR(MAX) NULL,
    QRCodeCriptografado NVARCHAR(MAX) NULL,
    RetornoEnviaVenda NVARCHAR(MAX) NULL,
    ValorTotal DECIMAL(12,2) NULL,
    DataRegistro DATETIME NULL,
    IdOrganizacao INT NULL,
    IdFilial INT NULL,
    NumeroCaixa INT NULL
);

IF OBJECT_ID('dbo.CuponsSatFiscalCancelamento', 'U') IS NULL
CREATE TABLE CuponsSatFiscalCancelamento (
    IdRegistro INT IDENTITY(1,1) PRIMARY KEY,
    IdCupom INT NULL,
    Chave NVARCHAR(60) NULL,
    CodigoSefaz NVARCHAR(20) NULL,
    MsgSefaz NVARCHAR(400) NULL,
    CancelamentoCriptografado NVARCHAR(MAX) NULL,
    AssinaturaQRCode NVARCHAR(MAX) NULL,
    Retorno NVARCHAR(MAX) NULL,
    DataHoraTimeStamp VARCHAR(14) NULL,
    NumeroCaixa INT NULL
);

IF OBJECT_ID('dbo.TabelaIBPT', 'U') IS NULL
CREATE TABLE TabelaIBPT (
    NCM VARCHAR(10) NULL,
    AliquotaFederal VARCHAR(10) NULL,
    AliquotaEstadual VARCHAR(10) NULL,
    AliquotaImportado VARCHAR(10) NULL,
    AliquotaMunicipal VARCHAR(10) NULL
);

IF OBJECT_ID('dbo.mister_mesas_comandas', 'U') IS NULL
CREATE TABLE mister_mesas_comandas (
    id_controle INT IDENTITY(1,1) PRIMARY KEY,
    numero_mesa_comanda INT NOT NULL,
    status INT NOT NULL DEFAULT 1,
    data_abertura DATETIME NULL,
    data_fechamento DATETIME NULL,
    data_pagamento DATETIME NULL,
    nome_cliente NVARCHAR(200) NULL,
    id_movimento INT NULL
);

IF OBJECT_ID('dbo.mister_movimentos', 'U') IS NULL
CREATE TABLE mister_movimentos (
    id_movimento INT IDENTITY(1,1) PRIMARY KEY,
    data_abertura DATETIME NULL,
    id_gerente_abertura INT NULL,
    data_fechamento DATETIME NULL,
    id_gerente_fechamento INT NULL,
    status INT NOT NULL DEFAULT 1
);

IF OBJECT_ID('dbo.mister_operadores', 'U') IS NULL
CREATE TABLE mister_operadores (
    codigo_operador INT NOT NULL PRIMARY KEY,
    nome_operador NVARCHAR(200) NULL,
    senha_operador NVARCHAR(100) NULL,
    status INT NOT NULL DEFAULT 1
);

IF OBJECT_ID('dbo.mister_abertura_fechamento_operador', 'U') IS NULL
CREATE TABLE mister_abertura_fechamento_operador (
    id_abertura_fechamento INT IDENTITY(1,1) PRIMARY KEY,
    codigo_operador INT NOT NULL,
    data_abertura DATETIME NULL,
    data_fechamento DATETIME NULL,
    suprimento_inicial DECIMAL(12,2) NULL,
    transporte DECIMAL(12,2) NULL,
    status INT NOT NULL DEFAULT 1,
    computador NVARCHAR(100) NULL,
    mac NVARCHAR(40) NULL,
    status_integrado INT NULL
);
