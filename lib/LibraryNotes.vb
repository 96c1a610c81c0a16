' The maker's shared libraries: see the README (lib/).
