-- The midalin tables that the monitor reads and writes; the point of sale fills comanda_b_temp.
CREATE DATABASE IF NOT EXISTS midalin;
USE midalin;

CREATE TABLE IF NOT EXISTS produto (
  id_produto VARCHAR(20) PRIMARY KEY,
  tempo_de_preparo INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS mesa (
  id_mesa VARCHAR(20) PRIMARY KEY,
  mesa_aberta VARCHAR(3) NOT NULL DEFAULT 'Nao'
);

CREATE TABLE IF NOT EXISTS comanda_b_temp (
  id_interno INT AUTO_INCREMENT PRIMARY KEY,
  id_referencia VARCHAR(20) NOT NULL,
  quantidade DECIMAL(10,3) NOT NULL,
  descricao_produto VARCHAR(100) NOT NULL,
  horario_lcto DATETIME NOT NULL,
  observacao VARCHAR(200) NOT NULL DEFAULT '',
  id_produto VARCHAR(20) NOT NULL,
  impresso VARCHAR(3) NOT NULL DEFAULT 'Nao',
  porta_saida VARCHAR(30) NOT NULL,
  pago VARCHAR(3) NOT NULL DEFAULT 'Nao'
);
