' Stand-in for FarPoint: see the README (stubs/).
