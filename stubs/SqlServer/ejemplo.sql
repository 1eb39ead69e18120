-- Usuarios de ejemplo para probar el programa con el sustituto de SQL Server.
INSERT INTO usuarios (rut, pw, nom, perfil) VALUES ('11111111-1', 'admin', 'Administrador de ejemplo', 'Administrador');
INSERT INTO usuarios (rut, pw, nom, perfil) VALUES ('22222222-2', 'clave', 'Ejecutivo de ejemplo', 'usuario');
GO
