-- Banco do DorsaZa (webservice: Host mysql01.example)
CREATE DATABASE IF NOT EXISTS YOUR_DB_NAME CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'YOUR_DB_USER'@'%' IDENTIFIED BY 'YOUR_DB_PASSWORD';
GRANT ALL ON YOUR_DB_NAME.* TO 'YOUR_DB_USER'@'%';
USE YOUR_DB_NAME;

CREATE TABLE IF NOT EXISTS clientes (
    cpfcgc VARCHAR(20) PRIMARY KEY,
    cliente VARCHAR(100),
    endereco VARCHAR(100),
    bairro VARCHAR(60),
    cep VARCHAR(10),
    cidade VARCHAR(60),
    estado CHAR(2),
    fax VARCHAR(20),
    email VARCHAR(100),
    dia_vencimento INT,
    revenda_responsavel VARCHAR(100),
    contato_revenda VARCHAR(100),
    valor_manutencao DECIMAL(10,2),
    taxa_operacao_financeira DECIMAL(10,2),
    chave_acesso TEXT,
    data_expiracao VARCHAR(10)
);

CREATE TABLE IF NOT EXISTS pagamentos_webhook (
    id INT AUTO_INCREMENT PRIMARY KEY,
    event VARCHAR(50),
    pixQrCodeId VARCHAR(100),
    transactionReceiptUrl VARCHAR(255)
);

CREATE TABLE IF NOT EXISTS envio_message_whatsapp (
    id INT AUTO_INCREMENT PRIMARY KEY,
    cel_destino VARCHAR(20),
    mensagem TEXT,
    data DATE,
    hora TIME,
    status VARCHAR(20),
    datahoraenvio DATETIME,
    remetente VARCHAR(20)
);
