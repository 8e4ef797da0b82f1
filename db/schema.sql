-- Tables and views the program reads (T-SQL). A view whose definition the program does not
-- give is declared here as a table under the view's name, with the columns the program uses.

CREATE TABLE T07_Maquinas (StrCodMaquina NVARCHAR(10) NOT NULL PRIMARY KEY, StrDescricao NVARCHAR(50), intTipoMaquina INT, BitManutencao INT);
CREATE TABLE M01_SSCC_Cab (strIA_00_SSCC NVARCHAR(18) NOT NULL PRIMARY KEY, StrTamanho NVARCHAR(10));
CREATE TABLE M03_MovimentosProducao (intIdMovimento INT NOT NULL PRIMARY KEY, intIdMovimentoMaq INT, strSSCC NVARCHAR(18), BitWarning INT);
CREATE TABLE M04_MaquinaPausas (intIdMovimento INT, dtmInicioPausa DATETIME, dtmFimPausa DATETIME);
CREATE TABLE M04_MovimentosMaquina (StrCodMaquina NVARCHAR(10), DtmInicioPreparacao DATETIME, DtmFimProducao DATETIME, DtmMaquinaLivre DATETIME);
CREATE TABLE T99_0204_SubArtTam (StrCodDesenho NVARCHAR(20), StrCodTamanho NVARCHAR(10), BitEliminado INT);

CREATE TABLE View_MovimentoProducao_Media (maquina NVARCHAR(10), idMovimento INT, mediaHora FLOAT);
CREATE TABLE View_PLN_ListaDesenhosPlaneamento (StrCodDesenho NVARCHAR(20), BitCrianca INT, BitWarning INT, StrPeca NVARCHAR(50), IntQtdPecasHora INT, strCodCaderno NVARCHAR(20));
CREATE TABLE View_PLN_ListaEstadoMaquina (StrCodMaquina NVARCHAR(10), idMovimento INT, StrCodDesenho NVARCHAR(20), strNumero NVARCHAR(20), inicioSetup DATETIME, inicioProd DATETIME, fimProd DATETIME, intTempoSetup INT, fltPecasHora FLOAT, dtmInicioPausa DATETIME);
CREATE TABLE View_PLN_ListaProximosDesenho (strCodMaquina NVARCHAR(10), strNumero NVARCHAR(20), strCodDesenho NVARCHAR(20), dtmInicio DATETIME, dtmFim DATETIME, fltQtdPrevista FLOAT, BitCrianca INT, BitWarning INT, strCodCaderno NVARCHAR(20));
CREATE TABLE View_PLN_PausasPorTurno_Maquina (maquina NVARCHAR(10), turno NVARCHAR(1), dia NVARCHAR(2), minutos INT);
CREATE TABLE View_PLN_PecasPorEstampar (desenho NVARCHAR(20), tamanho NVARCHAR(10), qtd INT);
CREATE TABLE View_PLN_QuantidadeEmFalta_PorTamanho (StrCodDesenho NVARCHAR(20), StrTamanho NVARCHAR(10), qtdFalta INT);
CREATE TABLE View_PLN_QuantidadePorEstampar (codDesenho NVARCHAR(20), qtdFalta INT);
CREATE TABLE View_PLN_QuantidadePorEstampar_PorTamanho (codDesenho NVARCHAR(20), StrTamanho NVARCHAR(10), qtdFalta INT);
CREATE TABLE View_PLN_QuantidadeProduzida_PorTamanho (strDesenho NVARCHAR(20), idMovimento INT, StrTamanho NVARCHAR(10), fltProduzida FLOAT);
CREATE TABLE View_PLN_QuantidadesPorTurno (idMovimento INT, Turno NVARCHAR(1), Dia NVARCHAR(2), fltProduzida FLOAT, intQtdPecasHora INT, Inicio DATETIME, Fim DATETIME);
CREATE TABLE View_PLN_QuantidadesProduzidas (strDesenho NVARCHAR(20), strMaquina NVARCHAR(10), fltProduzida FLOAT, fltFalta FLOAT, fltProduzidaRec FLOAT);
