' Stand-in for DevComponents: see the README (stubs/).
