' Stand-in for UserResizeControl: see the README (stubs/).
