-- Schema of the Clientes database, loaded by start.sh when the database is new.
CREATE TABLE Estados (
    id    integer PRIMARY KEY,
    nome  varchar(50) NOT NULL,
    ativo integer NOT NULL DEFAULT 1
);

CREATE TABLE Bairros (
    bairroid integer PRIMARY KEY,
    nome     varchar(50) NOT NULL
);

CREATE TABLE Clientes (
    ClienteId  serial PRIMARY KEY,
    Nome       varchar(50) NOT NULL,
    Telefone   varchar(20),
    Celular    varchar(20),
    Contato    varchar(20),
    Endereco   varchar(50),
    Cep        varchar(8),
    Estado     integer NOT NULL DEFAULT 0,
    Bairro     integer NOT NULL DEFAULT 0,
    Observacao varchar(200)
);

INSERT INTO Estados (id, nome, ativo) VALUES
    (1, 'São Paulo', 1),
    (2, 'Rio de Janeiro', 1),
    (3, 'Minas Gerais', 1),
    (4, 'Guanabara', 0);

INSERT INTO Bairros (bairroid, nome) VALUES
    (1, 'Centro'),
    (2, 'Jardim América'),
    (3, 'Vila Mariana'),
    (4, 'Copacabana');

INSERT INTO Clientes (Nome, Telefone, Celular, Contato, Endereco, Cep, Estado, Bairro, Observacao) VALUES
    ('Maria Souza', '1133334444', '11999990000', 'MARIA', 'RUA DAS FLORES, 10', '01001000', 1, 1, 'CLIENTE DESDE 2010'),
    ('Carlos Lima', '2122223333', '21988887777', 'CARLOS', 'AV. ATLANTICA, 500', '22010000', 2, 4, NULL);
