-- Template of the maps database (database\_db.mdb), built into the output folder as a SQLite file.
-- linkhttp, soul_box and favorite are added by DatabaseTools.UpdateDatabase on the first start.
CREATE TABLE mods (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    nome TEXT,
    dimensione INTEGER,
    porte INTEGER,
    pozioni INTEGER,
    difficolta INTEGER,
    teleport INTEGER,
    miglioramento INTEGER,
    ambiente INTEGER,
    armi_personalizzate INTEGER,
    single_player INTEGER,
    gun_mode INTEGER,
    descrizione TEXT,
    quests INTEGER,
    immagine TEXT,
    visite INTEGER,
    ultima_visita TEXT,
    mod_path TEXT,
    end_game INTEGER,
    bonus INTEGER,
    cassa INTEGER,
    cani INTEGER,
    titolo TEXT
);
