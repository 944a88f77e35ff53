-- Banco do Sync360 (padrões do sync360.ini: localhost, selvarix, Protegid@)
CREATE DATABASE IF NOT EXISTS SelvarixDB CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'selvarix'@'%' IDENTIFIED BY 'Protegid@';
GRANT ALL ON SelvarixDB.* TO 'selvarix'@'%';
USE SelvarixDB;

CREATE TABLE IF NOT EXISTS sincronizacao_filiais_pdvcontrol (
    id INT AUTO_INCREMENT PRIMARY KEY,
    script TEXT,
    terminal VARCHAR(30),
    filial_cnpj VARCHAR(20),
    idloja VARCHAR(10),
    dt_hora DATETIME,
    status VARCHAR(20),
    execucao VARCHAR(60),
    codun VARCHAR(100),
    nomeun VARCHAR(60),
    vendaun VARCHAR(20)
);

CREATE TABLE IF NOT EXISTS itens_vendidos (
    id INT AUTO_INCREMENT PRIMARY KEY,
    idVenda VARCHAR(20), datas VARCHAR(20), codmerc VARCHAR(30), qtd VARCHAR(20), vlrunitario VARCHAR(20),
    descricao VARCHAR(100), lucrounitario VARCHAR(20), depart VARCHAR(30), TotalItem VARCHAR(20),
    custoun VARCHAR(20), tipo_un VARCHAR(10), desconto VARCHAR(20), id_pdv VARCHAR(10),
    id_loja_cnpj VARCHAR(20), id_razao_loja VARCHAR(100), id_nome_loja_auxiliar VARCHAR(100),
    id_cliente VARCHAR(20), delivery VARCHAR(10), contador VARCHAR(20), cancelado VARCHAR(5)
);

CREATE TABLE IF NOT EXISTS totalizadores (
    id INT AUTO_INCREMENT PRIMARY KEY,
    idvenda VARCHAR(20), formapg VARCHAR(30), valor VARCHAR(20), data VARCHAR(20), hora VARCHAR(20),
    operador VARCHAR(30), terminal VARCHAR(10), indPagNF VARCHAR(10), Troco VARCHAR(20), venda_web VARCHAR(10),
    id_pdv VARCHAR(10), id_loja_cnpj VARCHAR(20), id_razao_loja VARCHAR(100), id_nome_loja_auxiliar VARCHAR(100),
    id_cliente VARCHAR(20), delivery VARCHAR(10)
);
